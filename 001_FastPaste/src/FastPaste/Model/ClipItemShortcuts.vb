#Region " Imports "

Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.ComponentModel

Imports Tellenia.Utils

#End Region

Namespace FastPaste.Model

	''' <summary>
	''' Maps clip item sequence numbers to hotkeys, keeping user overrides as an XML-serialized
	''' dictionary in application settings. The dictionary loads lazily on first access and is saved
	''' back after every change. Lookups prefer a stored override, then a hotkey computed for
	''' sequences 1 to 30.
	''' </summary>
	Public Class ClipItemShortcuts

#Region " Fields "

		''' <summary>
		''' Stays Nothing until the first read, after which LoadDic leaves it untouched.
		''' </summary>
		Private Shared m_shortcuts As SerializableDictionary(Of Integer, KeyInfo) = Nothing

#End Region

#Region " Properties "

		Private Shared ReadOnly Property Shortcuts As SerializableDictionary(Of Integer, KeyInfo)
			Get
				LoadDic()
				Return m_shortcuts
			End Get
		End Property

#End Region

#Region " Methods "

		Private Shared Sub LoadDic()
			If m_shortcuts IsNot Nothing Then Return

			'Parse the shortcuts dict
			Dim availableText As String = Settings.Application_ClipHotkeys
			Try
				Dim sReader As New StringReader(availableText)
				Dim serializer As New XmlSerializer(GetType(SerializableDictionary(Of Integer, KeyInfo)))
				m_shortcuts = serializer.Deserialize(sReader)
				sReader.Close()
			Catch ex As Exception
				' Empty settings text also fails to deserialize, so only non-empty, unreadable
				' text is traced.
				If Not String.IsNullOrEmpty(availableText) Then
					Trace.TraceInformation("Could not load clip item shortcuts, re-create them: {0}", ex)
				End If
				m_shortcuts = New SerializableDictionary(Of Integer, KeyInfo)
			End Try
		End Sub

		Private Shared Sub SaveDic()
			Dim sbuilder As New StringBuilder()
			Dim sWriter As New StringWriter(sbuilder)
			Dim xmlWriter As New XmlSerializer(Shortcuts.GetType)
			xmlWriter.Serialize(sWriter, Shortcuts)
			sWriter.Close()
			Settings.Application_ClipHotkeys = sbuilder.ToString
			Settings.Save()
		End Sub

		Public Shared Function GetShortcut(item As ClipItem, Optional ByVal allowDefaultShortcuts As Boolean = True) As KeyInfo
			Return GetShortcut(item.Sequence, allowDefaultShortcuts)
		End Function

		Public Shared Function GetShortcut(sequence As Integer, Optional ByVal allowDefaultShortcuts As Boolean = True) As KeyInfo
			If Shortcuts.ContainsKey(sequence) Then
				Return Shortcuts(sequence)
			ElseIf allowDefaultShortcuts Then
				Return GetDefaultShortcut(sequence)
			End If

			Return Nothing
		End Function

		Public Shared Sub SetShortcut(sequence As Integer, shortcut As KeyInfo)
			' Removing the override makes GetShortcut fall back to the default again.
			If shortcut Is Nothing Then
				Shortcuts.Remove(sequence)
			Else
				Shortcuts(sequence) = shortcut
			End If
			SaveDic()
		End Sub

		Public Shared Function GetDefaultShortcut(item As ClipItem) As KeyInfo
			Return GetDefaultShortcut(item.Sequence)
		End Function

		Public Shared Function GetDefaultShortcut(sequence As Integer) As KeyInfo
			' Floating-point division: 15 gives 1.5, so ctrl is on and shift off; 10 gives exactly
			' 1, so ctrl stays off; 21 sets both.
			Dim ctrl As Boolean = sequence / 10 > 1
			Dim shift As Boolean = sequence / 10 > 2
			Select Case sequence
				Case 1 To 30
					' The digit is the last decimal digit, so 5, 15 and 25 differ only by
					' modifiers.
					Return New KeyInfo(KeyInfo.NumberToKey(sequence Mod 10), True, ctrl, shift, False)
				Case Else
					Return Nothing
			End Select
		End Function

#End Region

	End Class

End Namespace
