' Lets the user import a CSV file into a chosen group. Browsing accepts a file only if its first
' line contains a comma, and then shows its path in the text box. The import button passes that
' path, with the ID looked up for the selected group name, to mPasswords.ImportCSV.
Imports System.IO

Namespace Whisper
Public Class frmImport

	Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
		Dim objReader As StreamReader

		' Clearing the name first means a cancelled dialog leaves it empty, so the check below
		' skips it.
		ofdImport.FileName = Nothing
		ofdImport.ShowDialog()

		'valid file?
		If File.Exists(ofdImport.FileName) And ofdImport.FileName <> Nothing Then
			objReader = Nothing
			Try
				'get the first row..
				objReader = New StreamReader(ofdImport.FileName)
				' UBound of the split equals the comma count, so "a,b" gives 1 and passes, while a
				' comma-less line gives 0 and is rejected.
				If UBound(Split(objReader.ReadLine, ",")) > 0 Then
					txtFilename.Text = ofdImport.FileName
				Else
					MessageBox.Show("CSV file selected is invalid!", "Invalid File", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
			Catch ex As Exception
				MessageBox.Show("CSV file selected is invalid!" & vbNewLine & ex.Message, "Invalid File", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				' The reader stays Nothing if opening the file threw, so close it only when it was
				' created.
				If objReader IsNot Nothing Then
					objReader.Close()
				End If
			End Try
		End If
	End Sub

	Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim arlGroupNames As ArrayList

		'get group names and load into combo box
		arlGroupNames = mGroups.GetGroupNames
		cbxGroup.Items.AddRange(arlGroupNames.ToArray)
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub

	Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
		' With either field empty the click silently does nothing.
		If txtFilename.Text <> String.Empty And cbxGroup.Text <> String.Empty Then
			'import stuff
			mPasswords.ImportCSV(txtFilename.Text, CInt(mGroups.GetGroupIDFromName(cbxGroup.Text)))
		End If
	End Sub
End Class
End Namespace
