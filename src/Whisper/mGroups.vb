Imports System
Imports System.Data.OleDb

Namespace Whisper
''' <summary>
''' No function here opens or closes dbConnection, so they all rely on connectDatabase having
''' succeeded. Most report errors with a message box and return False. Their Object return types
''' mean a caller may receive either a value or False.
''' </summary>
Module mGroups
    ''' <summary>
    ''' Returns grpName, or False when no group has that ID.
    ''' </summary>
    Public Function GetGroupNameFromID(ByVal grpID As String)
        Try
            Dim groupIDCommand As New OleDbCommand("SELECT grpName FROM tblGroups WHERE grpID = ?", dbConnection)
            groupIDCommand.Parameters.AddWithValue("@grpID", grpID)
            Using groupNameReader As OleDbDataReader = groupIDCommand.ExecuteReader

                If groupNameReader.HasRows Then
                    groupNameReader.Read()
                    Return groupNameReader.GetValue(0)
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GetGroupNameFromID" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' If several groups share a name, the first row read wins. UniqueGroup lets callers detect
    ''' that case before creating or renaming a group.
    ''' </summary>
    Public Function GetGroupIDFromName(ByVal grpName As String)
        Try
            Dim groupNameCommand As New OleDbCommand("SELECT grpID FROM tblGroups WHERE grpName = ?", dbConnection)
            groupNameCommand.Parameters.AddWithValue("@grpName", If(grpName, String.Empty))
            Using groupIDReader As OleDbDataReader = groupNameCommand.ExecuteReader

                If groupIDReader.HasRows Then
                    groupIDReader.Read()
                    Return groupIDReader.GetValue(0)
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GetGroupIDFromName" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when no row has the name. An error also returns False, which is
    ''' indistinguishable from "name taken".
    ''' </summary>
    Public Function UniqueGroup(ByVal grpName As String)
        Try
            Dim uniqueGroupCommand As New OleDbCommand("SELECT * FROM tblGroups WHERE grpName = ?", dbConnection)
            uniqueGroupCommand.Parameters.AddWithValue("@grpName", If(grpName, String.Empty))
            Using uniqueGroupReader As OleDbDataReader = uniqueGroupCommand.ExecuteReader

                If uniqueGroupReader.HasRows Then
                    Return False
                Else
                    Return True
                End If
            End Using
        Catch ex As Exception
            MsgBox("mGroups:UniqueGroup" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An ID that matches no row updates nothing, and the function still returns True.
    ''' </summary>
    Public Function EditGroup(ByVal grpID As Integer, ByVal grpName As String)
        Try
            Dim EditGroupCommand As New OleDbCommand("UPDATE tblGroups SET grpName = ? WHERE grpID = " & grpID, dbConnection)
            EditGroupCommand.Parameters.AddWithValue("@grpName", If(grpName, String.Empty))
            EditGroupCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("mGroups:EditGroup" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns True when any password row references the group. DeleteGroup removes the group
    ''' regardless, and passwords pointing at it stay in tblPasswords.
    ''' </summary>
    Public Function GroupContains(ByVal grpID As Integer) As Boolean
        Try

            Dim GroupContainsCommand As New OleDbCommand("SELECT pwdID FROM tblPasswords WHERE grpID = " & grpID, dbConnection)
            Using GroupContainsReader As OleDbDataReader = GroupContainsCommand.ExecuteReader
                If GroupContainsReader.HasRows Then Return True Else Return False
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GroupContains" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    Public Function DeleteGroup(ByVal grpID As Integer)
        Try
            Dim deleteGroupCommand As New OleDbCommand("DELETE FROM tblGroups WHERE grpID = " & grpID, dbConnection)
            deleteGroupCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("mGroups:DeleteGroup" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function
    Public Function CreateGroup(ByVal grpName As String)
        Try
            Dim NewGroupCmd As New OleDbCommand("INSERT INTO tblGroups (grpName)  VALUES (?)", dbConnection)
            NewGroupCmd.Parameters.AddWithValue("@grpName", If(grpName, String.Empty))
            NewGroupCmd.ExecuteNonQuery()
            NewGroupCmd = New OleDbCommand("SELECT @@IDENTITY", dbConnection)
            Using NewRow As OleDbDataReader = NewGroupCmd.ExecuteReader()
                NewRow.Read()
                Return NewRow.GetValue(0)
            End Using
        Catch ex As Exception
            MsgBox("mGroup:CreateGroup" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns an empty list for an empty table, and Nothing on error.
    ''' </summary>
    Public Function GetGroupNames() As ArrayList
        Dim groupNames As New ArrayList
        Try
            Dim groupNamesCommand As New OleDbCommand("SELECT grpName FROM tblGroups", dbConnection)
            Using groupNamesReader As OleDbDataReader = groupNamesCommand.ExecuteReader
                Do While groupNamesReader.Read
                    groupNames.Add(groupNamesReader.GetValue(0))
                Loop
                Return groupNames
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GetGroupNames" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function
    Public Function GetGroupIDs() As ArrayList
        Dim groupIDs As New ArrayList
        Try
            Dim groupIDsCommand As New OleDbCommand("SELECT grpID FROM tblGroups", dbConnection)
            Using groupIDsReader As OleDbDataReader = groupIDsCommand.ExecuteReader
                Do While groupIDsReader.Read
                    groupIDs.Add(groupIDsReader.GetValue(0))
                Loop
                Return groupIDs
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GetGroupIDs" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' grpPermissions is NULL until SetGroupPermissions runs, because CreateGroup never sets it, so
    ''' NULL is returned as an empty string.
    ''' </summary>
    Public Function GetGroupPermissions(ByVal grpID As Integer) As String
        Try
            Dim permissionsCommand As New OleDbCommand("SELECT grpPermissions FROM tblGroups WHERE grpID = ?", dbConnection)
            permissionsCommand.Parameters.AddWithValue("@grpID", grpID)
            Using permissionsReader As OleDbDataReader = permissionsCommand.ExecuteReader
                If permissionsReader.Read() AndAlso Not IsDBNull(permissionsReader.GetValue(0)) Then Return permissionsReader.GetValue(0)
                Return String.Empty
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GetGroupPermissions" & vbCrLf & ex.Message)
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' OLE DB parameters bind by position, not by name. The AddWithValue calls must therefore
    ''' follow the order of the ? marks.
    ''' </summary>
    Public Function SetGroupPermissions(ByVal grpID As Integer, ByVal grpPermissions As String)
        Try
            Dim permissionsCommand As New OleDbCommand("UPDATE tblGroups SET grpPermissions = ? WHERE grpID = ?", dbConnection)
            permissionsCommand.Parameters.AddWithValue("@grpPermissions", If(grpPermissions, String.Empty))
            permissionsCommand.Parameters.AddWithValue("@grpID", grpID)
            permissionsCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("mGroups:SetGroupPermissions" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Read's result is not checked. An unknown pwdID makes GetValue throw, and the Nothing
    ''' returned from the catch becomes 0 as an Integer.
    ''' </summary>
    Public Function GetGroupID(ByVal pwdID As Integer) As Integer
        Try
            Dim groupsIDCommand As New OleDbCommand("SELECT grpID FROM tblPasswords WHERE pwdID = " & pwdID, dbConnection)
            Using groupIDReader As OleDbDataReader = groupsIDCommand.ExecuteReader
                groupIDReader.Read()
                Return groupIDReader.GetValue(0)
            End Using
        Catch ex As Exception
            MsgBox("mGroups:GetGroupID" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function
End Module
End Namespace
