Namespace FastPaste
''' <summary>
''' Lets Chr and IntToChr be called without the module name.
''' </summary>
<HideModuleName>
Public Module modStringRealModule
#Region "Vars: Public Constants"
	Public Const DoubleQuote As String = """"
#End Region

#Region "Func: Chr"
	''' <summary>
	''' Same as Microsoft.VisualBasic.Chr, but works for UTF characters also. Use instead of Microsoft.VisualBasic.Chr.
	''' </summary>
	''' <param name="i">The character code to be converted to Char.</param>
	''' <returns>i as character.</returns>
	Public Function Chr(ByVal i As Integer) As Char
		' Delegates so that both functions share the same range rule.
		Return modStringRealModule.IntToChr(i)
	End Function

	''' <summary>
	''' Same as Microsoft.VisualBasic.Chr, but works for UTF characters also. Use instead of Microsoft.VisualBasic.Chr.
	''' </summary>
	''' <param name="i">The character code to be converted to Char.</param>
	''' <returns>i as character.</returns>
	Public Function IntToChr(ByVal i As Integer) As Char
		' Throws OverflowException outside 0 to 65535, so only single UTF-16 code units can be
		' produced.
		Return Convert.ToChar(i)
	End Function
#End Region
End Module
End Namespace
