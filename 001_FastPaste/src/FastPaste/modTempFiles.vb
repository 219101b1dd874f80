Imports System.IO

Namespace FastPaste
Public MustInherit Class modTempFiles
#Region "Vars: Public const"
	Public Const cTempDirName As String = "Temp"
#End Region

#Region "Vars: Private"
	Private Shared m_lstTempFiles As New List(Of String)
#End Region

#Region "Mtd:"
	Public Shared Function GetTempDir() As String
		' The private temp folder is the "Temp" subfolder of modMain.FPInfo.AppDataLocal.
		Dim sTempDir = Path.Combine(modMain.FPInfo.AppDataLocal, cTempDirName)

		If Directory.Exists(sTempDir) Then
			Return sTempDir
		Else
			' Only IOException falls back to the system temp path; other exceptions reach the
			' caller.
			Try
				Directory.CreateDirectory(sTempDir)
			Catch ex As IO.IOException
				Trace.Fail("TempDir exception: " & ex.Message)

				' Should be quite unlikely ...
				' Use the system temp dir, then.
				' The app data dir doesn't exists maybe because
				' it's set to read only or the harddisk is full.

				Return Path.GetTempPath
			End Try
		End If

		Return sTempDir
	End Function

	''' <summary>
	''' Creates a random entry in the %appdir%\temp folder
	''' </summary>
	Public Shared Function GetRandomTempFilePath() As String
		' Make private temp dir path, if not yet existing.
		' A call creates the dir if not exists
		' Returns: %appdir%\temp\<filename>
		Dim sTempFilePath As String = Path.Combine(GetTempDir, Path.GetRandomFileName)

		' Only a path is produced; no file is created and the path is not added to the delete
		' list.
		sTempFilePath = modFiles.GetUniqueFileName(sTempFilePath)

		Return sTempFilePath
	End Function

	''' <summary>
	''' Listed files are removed only when DeleteTempFiles runs; duplicates are kept.
	''' </summary>
	Public Shared Sub AddTempFileToDeleteList(ByVal strFile As String)
		m_lstTempFiles.Add(strFile)
	End Sub

	''' <summary>
	''' The list is not cleared, so a later call tries the same paths again. Missing files are
	''' skipped, and an IOException on one file does not stop the rest.
	''' </summary>
	Public Shared Sub DeleteTempFiles()
		Dim strFile As String

		For Each strFile In m_lstTempFiles
			Try
				If File.Exists(strFile) Then File.Delete(strFile)
			Catch ex As IOException
				Trace.Fail("TempDir exception: " & ex.Message)
			End Try
		Next
	End Sub
#End Region
End Class
End Namespace
