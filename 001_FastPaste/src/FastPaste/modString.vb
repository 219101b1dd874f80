' Shared string helpers escape text for URIs, HTML, CSV and controls that treat "&" as a mnemonic
' marker. They also format integer lists, capitalize the first character, and give a cached answer
' to whether the system supports Unicode control characters. The class is MustInherit and has only
' shared members, so callers never need an instance. Its only state is the two flags behind
' UnicodeControlCharsSupported, filled on first read.
Imports System.Globalization

Namespace FastPaste
Public MustInherit Class modString
#Region "Vars: Public Constants"
	Private Const sNBSP = "&nbsp;"
	''' <summary>
	''' Six non-breaking space entities stand in for one tab in EscapeHtmlString's output.
	''' </summary>
	Private Const sSPACE6NBSP = sNBSP & sNBSP & sNBSP & sNBSP & sNBSP & sNBSP
#End Region

#Region "Vars: Private"
	Private Shared m_bUniCCRangeSupported As Boolean

	Private Shared m_bInited As Boolean = False
#End Region

#Region "Uri String"
	''' <summary>
	''' Nothing or empty gives String.Empty; otherwise every character outside the unreserved set is
	''' percent-encoded, so "a b&amp;c" becomes "a%20b%26c".
	''' </summary>
	Public Shared Function EscapeUriString(ByVal strValue As String) As String
		If String.IsNullOrEmpty(strValue) Then
			Return String.Empty
		End If

		Return ( _
			System.Uri.EscapeDataString(strValue) _
		)
	End Function
#End Region

#Region "HTML String"
	Public Shared Function EscapeHtmlString(ByVal strValue As String) As String
		' The ampersand must be replaced first; done later, it would turn the entities added below
		' into "&amp;quot;" and similar.
		strValue = _
			Replace( _
				strValue, _
				"&", _
				"&amp;" _
		)
		strValue = _
			Replace( _
				strValue, _
				"""", _
				"&quot;" _
		)
		' The angle brackets are replaced before the line breaks add their own tags.
		strValue = _
			Replace( _
				strValue, _
				"<", _
				"&lt;" _
		)
		strValue = _
			Replace( _
				strValue, _
				">", _
				"&gt;" _
		)
		' Only CR LF pairs become "<br />"; a lone LF stays as it is.
		strValue = _
			Replace( _
				strValue, _
				vbCrLf, _
				"<br />" _
		)
		strValue = _
			Replace( _
				strValue, _
				vbTab, _
				sSPACE6NBSP _
		)

		Return strValue
	End Function
#End Region

	''' <summary>
	''' Ids keep the collection's enumeration order, so {3, 1} gives "3, 1"; Nothing or an empty
	''' collection gives String.Empty.
	''' </summary>
	Public Shared Function IntegerArrayToString(ByVal arr As ICollection(Of Int32)) As String
		If arr Is Nothing OrElse arr.Count = 0 Then
			Return String.Empty
		End If

		Dim lstSelection As New List(Of Int32)(arr)

		Return String.Join(
			", ",
			lstSelection.ConvertAll(
				Function(iId) CStr(iId)
			).ToArray()
		)
	End Function

#Region "CSV String"
	''' <summary>
	''' Escapes " & <Tab> chars for CSV
	''' </summary>
	''' <remarks>Replaces '""' with '" & Chr(34)', Tab with " "</remarks>
	Public Shared Function EscapeCsvString(ByVal strValue As String, Optional ByVal bReplaceLinesWithSpaces As Boolean = False) As String
		' Doubled quotes collapse to one and tabs become a space, so a""b<Tab>c gives a"b c. With
		' the flag set, CR LF and LF CR pairs become a null character.
		If bReplaceLinesWithSpaces Then
			Return (
				strValue.Replace(
					("""" & """"),
					""""
				).Replace(
					vbTab,
					" "
				).Replace(
					vbCrLf,
					vbNullChar
				).Replace(
					vbLf & vbCr,
					vbNullChar
				)
			)
		Else
			Return (
				strValue.Replace(
					("""" & """"),
					""""
				).Replace(
					vbTab,
					" "
				)
			)
		End If
	End Function
#End Region

	''' <summary>
	''' Doubling keeps "&amp;" literal where a control reads a single one as a mnemonic marker:
	''' "A&amp;B" becomes "A&amp;&amp;B".
	''' </summary>
	Public Shared Function EscapeAmpersand(ByVal strValue As String) As String
		Return strValue.Replace("&", "&&")
	End Function

#Region "Other"
	''' <summary>
	''' Checks for a substring, case doesn't matter
	''' </summary>
	Public Shared Function ContainsCaseInsensitive(ByVal strValue As String, ByVal strSubstring As String) As Boolean
		' Uses current-culture rules; an empty substring is found at index 0, so it gives True.
		Dim iIndexOf As Int32 = strValue.IndexOf(strSubstring, StringComparison.CurrentCultureIgnoreCase)

		If iIndexOf <> -1 Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Shared Function FirstToUpper(ByVal strValue As String) As String
		If String.IsNullOrEmpty(strValue) Then Return strValue
		Dim charArray As Char() = strValue.ToCharArray()
		' Only the first character changes: "hELLO" gives "HELLO".
		charArray(0) = Char.ToUpperInvariant(charArray(0))
		Return New String(charArray)
	End Function
#End Region

#Region "Props"
	''' <summary>
	''' Checks if the Windows installation supports Unicode Control Chars
	''' </summary>
	Public Shared ReadOnly Property UnicodeControlCharsSupported() As Boolean
		Get
			If Not (m_bInited) Then
				' The flag is set before the result is known, so the check runs once per process.
				m_bInited = True

				' When IsWinVistaOrHigher is true, the answer is True without scanning cultures.
				If NativeWindowApi.IsWinVistaOrHigher Then
					m_bUniCCRangeSupported = True
				Else
					' Otherwise support is assumed when any installed Win32 culture has one of
					' these names, compared ignoring case, and the first hit returns at once.
					Dim lstCultures As String() = New String() {
						"ar-DZ", "ar-BH", "ar-EG", "ar-IQ", "ar-JO", "ar-KW", "ar-LB", "ar-LY", "ar-MA", "ar-OM", "ar-QA", "ar-SA", "ar-SY", "ar-TN",
						"ar-AE", "ar-YE", "fa-IR", "he-IL", "ug-CN", "ur-PK"
					}

					Dim colSystemCultures As CultureInfo() = CultureInfo.GetCultures(CultureTypes.InstalledWin32Cultures)

					For Each CultureTemp As CultureInfo In colSystemCultures
						For Each sCulture As String In lstCultures
							If CultureTemp.ToString.ToLower = sCulture.ToLower Then
								m_bUniCCRangeSupported = True
								Return m_bUniCCRangeSupported
							End If
						Next
					Next

					m_bUniCCRangeSupported = False
				End If
			End If

			Return m_bUniCCRangeSupported
		End Get
	End Property
#End Region
End Class
End Namespace
