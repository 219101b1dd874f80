Imports System.IO
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Module EmailValidator
    Public Const cHttp As String = "http://"
    Public Const cHttps As String = "https://"
    Public Const cFtp As String = "ftp://"
    Public Const cWww As String = "www."
    Public Const cMailTo As String = "mailto:"

    Private ReadOnly cProtocols As String() = New String() {cHttp, cHttps, cFtp}

    Private Const cMaxLinkLength As Int32 = 3000
    Private Const cMaxMailLength As Int32 = 1000

    Private Const cShortcutSection As String = "[InternetShortcut]"
    Private Const cShortcutUrlKey As String = "URL="
    Public Const cShortcutExtension As String = ".url"
    Private Const cInvalidCharReplacement As Char = "_"c

	Private ReadOnly rxMail As Regex

	Private ReadOnly rxProtocol As Regex

	''' <summary>
	''' Maps CreateShortcut's key (URL, ".url", name) to the file already written for it, and lives
	''' as long as the module.
	''' </summary>
	Private dicShortcutFiles As New Dictionary(Of String, String)

	Sub New()
		' One mail address: a local part, "@" and a domain of dot-separated labels, e.g.
		' "john.smith@mail.example.com". See: http://tools.ietf.org/html/rfc3696

		rxMail = New Regex(
			"^[A-Za-z0-9._%+\-]+@([A-Za-z0-9]([A-Za-z0-9\-]{0,61}[A-Za-z0-9])?\.)+[A-Za-z]{2,}$",
			RegexOptions.Compiled Or RegexOptions.ECMAScript
		)

		' Enforce a protocol with cProtocols, at the start of the link
		rxProtocol = New Regex(
			"^(" & cMailTo & ".*|" & cHttp & "|" & cHttps & "|" & cFtp & ")",
			RegexOptions.Compiled Or RegexOptions.ECMAScript
		)
	End Sub

	Public Function OpenLink(ByVal strLink As String) As Boolean
		Try
			Dim strTarget As String = strLink.Trim

			If Not (StartsWithAny(strTarget, cProtocols) OrElse StartsWithText(strTarget, cMailTo)) Then
				strTarget = cHttp & strTarget
			End If

			Process.Start(strTarget)
		Catch
			Return False
		End Try
		Return True
	End Function

#Region "StartWith"
	Public Function RemoveStartAny(ByVal strValue As String, ByVal arrStarts As String()) As String
		For Each strTest As String In arrStarts
			If StartsWithText(strValue, strTest) Then Return strValue.Substring(strTest.Length)
		Next

		Return strValue
	End Function

	Public Function RemoveStart(ByVal strValue As String, ByVal strStart As String) As String
		Dim strOne(0) As String
		strOne(0) = strStart

		Return RemoveStartAny(strValue, strOne)
	End Function

	Public Function StartsWithAny(ByVal strValue As String, ByVal arrStarts As String()) As Boolean
		For Each strTest As String In arrStarts
			If StartsWithText(strValue, strTest) Then Return True
		Next

		Return False
	End Function
#End Region

	Public Function StartsWithText(ByVal strValue As String, ByVal strStart As String) As Boolean
		If strStart.Length >= strValue.Length Then Return False
		If strValue.Substring(0, strStart.Length).ToLowerInvariant = strStart.ToLowerInvariant Then Return True
		Return False
	End Function

	''' <summary>
	''' Trimmt, entfernt http://
	''' </summary>
	Public Function TrimHttp(ByVal strValue As String) As String
		strValue = strValue.Trim
		strValue = RemoveStart(strValue, cHttp)
		Return strValue
	End Function

	Public Function GetMailDisplayName(ByVal strMail As String) As String
		Try
			With New MailAddress(strMail.Trim)
				Dim strDisplayName As String = .DisplayName.Trim

				If String.IsNullOrEmpty(strDisplayName) Then
					strDisplayName = .Address.Trim
				End If

				If Not String.IsNullOrEmpty(strDisplayName) Then
					Return strDisplayName
				Else
					Return strMail
				End If
			End With
		Catch
			Return strMail
		End Try
	End Function

	Public Function AddProtocol(ByVal strLink As String) As String
		If rxProtocol.IsMatch(strLink) Then
			Return strLink
		Else
			Return cHttp & strLink
		End If
	End Function

	Public Function ToMailToLink(ByVal strMail As String) As String
		If StartsWithText(strMail, cMailTo) Then Return strMail

		Try
			With New MailAddress(strMail.Trim)
				If Not String.IsNullOrEmpty(.Address) Then strMail = .Address
			End With
		Catch
		End Try

		strMail = cMailTo & strMail

		Return strMail
	End Function

	Public Function IsWebLink(ByVal strLink As String) As Boolean
		' The length limit is checked before trimming, so surrounding whitespace counts toward it.
		If strLink.Length > cMaxLinkLength Then Return False

		strLink = strLink.Trim

		If Not StartsWithAny(strLink, cProtocols) Then
			If StartsWithText(strLink, cWww) Then
				If strLink.IndexOf("@"c) <> -1 Then Return False
			Else
				Return False
			End If
		End If

		' Any whitespace inside the trimmed link means it is running text rather than one link.
		For Each chTest As Char In strLink
			If Char.IsWhiteSpace(chTest) Then Return False
		Next

		Return True
	End Function

#Region "Check App"
	''' <summary>
	''' Checks if link is a valid e-mail link by size and content
	''' </summary>
	Public Function IsMailLink(ByVal strLink As String) As Boolean
		If strLink.Length > cMaxMailLength Then Return False
		If strLink.IndexOf("@"c) = -1 Then Return False
		If Not rxMail.IsMatch(RemoveStart(strLink.Trim, cMailTo)) Then Return False

		Return True
	End Function

	''' <summary>
	''' True when the text, trimmed, is one plain mail address (the contact form's sender).
	''' </summary>
	Public Function ValidateEmailAddress(ByVal strMail As String) As Boolean
		Try
			Return New MailAddress(strMail.Trim).Address = strMail.Trim
		Catch
			Return False
		End Try
	End Function
#End Region

#Region "Get Shortcut URL from internet shortcut file (*.url)"
	Public Function GetShortcutUrl(ByVal strFilePath As String) As String
		' A missing file and a file with no URL entry both give Nothing.
		If Not File.Exists(strFilePath) Then Return Nothing

		Dim strURL As String = Nothing

		Using reader As New StreamReader(New FileStream(strFilePath, FileMode.Open, FileAccess.Read))

		Dim bSectionFound As Boolean = False
		Do
			' An empty file gives no line at all.
			Dim strLine As String = If(reader.ReadLine, "").Trim

			' A "URL=" line counts only after the "[InternetShortcut]" header line, and both are
			' compared ignoring case.
			If strLine.ToLowerInvariant = cShortcutSection.ToLowerInvariant Then
				bSectionFound = True
				Continue Do
			ElseIf bSectionFound And StartsWithText(strLine, cShortcutUrlKey) Then
			Else
				Continue Do
			End If

			' The first matching URL line wins, and reading stops there.
			strURL = RemoveStart(strLine, cShortcutUrlKey)
			Exit Do
		Loop Until reader.Peek = -1
		End Using

		Return strURL
	End Function
#End Region

#Region "Create Shortcut"
	Public Function CreateShortcut(ByVal strUrl As String, ByVal strName As String) As String
		Dim strKEY As String = strUrl & cShortcutExtension & strName

		' The same URL and name return the cached path without rewriting the file.
		If dicShortcutFiles.ContainsKey(strKEY) Then Return dicShortcutFiles(strKEY)

		Dim strFilePath As String = CreateTempShortcutPath(strName)
		Dim writer As New StreamWriter(New FileStream(strFilePath, FileMode.Create))

		writer.WriteLine(cShortcutSection)
		writer.WriteLine(cShortcutUrlKey & strUrl)

		writer.Close()

		dicShortcutFiles(strKEY) = strFilePath

		Return strFilePath
	End Function
#End Region

#Region "Get temp file"
	Private Function ReplaceChars(ByVal strValue As String, ByVal arrChars As Char(), ByVal chReplacement As Char) As String
		If strValue Is Nothing Then Return Nothing

		' Splitting on every invalid character and joining with the replacement turns "a/b:c" into
		' "a_b_c".
		Return String.Join(
				chReplacement,
				strValue.Split(arrChars)
			)
	End Function

	Private Function CreateTempShortcutPath(ByVal strName As String) As String
		Dim strFileName = ReplaceChars(strName, Path.GetInvalidFileNameChars, cInvalidCharReplacement)
		Dim strDir = FastPaste.modTempFiles.GetTempDir()

		Dim filename As String = ""
		Dim ext As String = ""

		' Candidates run "name.url", "name (1).url" and so on up to "name (999).url", skipping any
		' name used by a file or a directory. If all are taken, the loop ends on the "(999)" one.
		For i As Int32 = 0 To 999
			ext = If(i = 0, "", " (" & i.ToString & ")")
			filename = Path.Combine(strDir, strFileName & ext & cShortcutExtension)

			If (Not File.Exists(filename)) And (Not Directory.Exists(filename)) Then
				' File path is not yet used
				Exit For
			End If
		Next

		' Registered so that modTempFiles.DeleteTempFiles removes it.
		FastPaste.modTempFiles.AddTempFileToDeleteList(filename)

		Return filename
	End Function
#End Region

End Module
