' Copies stored clips to the clipboard or pastes them into another application, either by sending
' a paste keystroke or by typing their text as keys. CopyAndPaste uses the settings to choose
' between pasting and copying. Paste picks a method by clip type, fills the clipboard when needed,
' reactivates the target window and sends keys. Copy dispatches by type to helpers that build a
' DataObject. Text first passes through TokenReplace, which uses the table built once in the
' shared instance's constructor, and both Copy and Paste end in PerformAfterAction.
Imports FastPaste.Model
Imports System.Text.RegularExpressions
Imports FastPaste
Imports FastPaste.UI

Namespace FastPaste.UI.Actions
Public Class ClipActions

    ''' <summary>
    ''' Both user32 imports take a 256-byte key-state array, one byte per virtual key; Paste uses
    ''' them to save, clear and restore the thread's keyboard state around typing.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32", EntryPoint:="SetKeyboardState")> _
    Public Shared Function SetKeyboardState(ByVal lpKeyState() As Byte) As Boolean
    End Function

    <Runtime.InteropServices.DllImport("user32", EntryPoint:="GetKeyboardState")> _
    Public Shared Function GetKeyboardState(ByVal lpKeyState() As Byte) As Boolean
    End Function

    ''' <summary>
    ''' Each token maps to a delegate that runs at replacement time, so values such as the current
    ''' time are read fresh for every match rather than once when the table is built.
    ''' </summary>
    Private Delegate Function TokenReplacer() As String
    Private Property TokenReplacers As Dictionary(Of String, TokenReplacer)

    Private Shared _instance As ClipActions

    ''' <summary>
    ''' Sends the looked-up keystrokes and, through SendWait, waits for them to be processed before
    ''' reading the clipboard; when it holds no text the result is String.Empty, not Nothing.
    ''' </summary>
    Private Function GetClipboard() As String
        Dim ctrlc As String = StringTable.LookupString(17439)
        SendKeys.SendWait(ctrlc)
        If Clipboard.ContainsText() Then
            Return Clipboard.GetText()
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Creates the single instance on the first call; the constructor is private, so the token
    ''' table is built only once.
    ''' </summary>
    Public Shared Function Instance() As ClipActions
        If _instance Is Nothing Then
            _instance = New ClipActions
        End If
        Return _instance
    End Function

    ''' <summary>
    ''' Keys must be distinct, because the initializer calls Add and a duplicate throws during
    ''' construction. Lookups lower the matched token and the default comparer is case-sensitive, so
    ''' a key matches only if its looked-up string is lower-case. Entries ending in TrimStart("0"c)
    ''' reuse another entry's format and drop leading zeros, so "07" becomes "7".
    ''' </summary>
    Private Sub New()
        Me.TokenReplacers = New Dictionary(Of String, TokenReplacer) _
        From {
            {StringTable.LookupString(17426), Function() Environment.UserName}, _
            {StringTable.LookupString(17431), Function() String.Format(StringTable.LookupString(16545), DateTime.Now)}, _
            {StringTable.LookupString(17452), Function() String.Format(StringTable.LookupString(16551), DateTime.Now)}, _
            {StringTable.LookupString(17441), Function() String.Format(StringTable.LookupString(16573), DateTime.Now)}, _
            {StringTable.LookupString(17446), Function() String.Format(StringTable.LookupString(16566), DateTime.Now)}, _
            {StringTable.LookupString(17465), Function() String.Format(StringTable.LookupString(16566), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17467), Function() String.Format(StringTable.LookupString(16461), DateTime.Now)}, _
            {StringTable.LookupString(17470), Function() String.Format(StringTable.LookupString(16461), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17456), Function() String.Format(StringTable.LookupString(16452), DateTime.Now)}, _
            {StringTable.LookupString(17459), Function() String.Format(StringTable.LookupString(16452), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17461), Function() String.Format(StringTable.LookupString(16475), DateTime.Now)}, _
            {StringTable.LookupString(17864), Function() String.Format(StringTable.LookupString(16475), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17866), Function() String.Format(StringTable.LookupString(16466), DateTime.Now)}, _
            {StringTable.LookupString(17869), Function() String.Format(StringTable.LookupString(16466), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17871), Function() String.Format(StringTable.LookupString(16489), DateTime.Now)}, _
            {StringTable.LookupString(17860), Function() String.Format(StringTable.LookupString(16489), DateTime.Now)}, _
            {StringTable.LookupString(17863), Function() String.Format(StringTable.LookupString(16480), DateTime.Now)}, _
            {StringTable.LookupString(17882), Function() String.Format(StringTable.LookupString(16480), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17884), Function() String.Format(StringTable.LookupString(16487), DateTime.Now)}, _
            {StringTable.LookupString(17887), Function() String.Format(StringTable.LookupString(16487), DateTime.Now).TrimStart("0"c)}, _
            {StringTable.LookupString(17873), Function() Me.GetClipboard()} _
        }
    End Sub

    ''' <summary>
    ''' Counts trial usage, then blocks script clips while the Scripts feature is off. Registered
    ''' customers are offered an upgrade and others a purchase, and either way nothing is copied.
    ''' Otherwise it pastes when the matching autopaste option is on (the hotkey option for
    ''' shortcuts, the general one otherwise) and only copies when it is off.
    ''' </summary>
    Public Sub CopyAndPaste(ByVal item As ClipItem, Optional ByVal byShortcut As Boolean = False)
        LicenseManager.UpdateTrialUsage()

        Select Case item.Type
            Case ClipItem.TypeEnum.Script
                If Not FeatureManager.GetFeatureEnabled(eFeature.Scripts) Then
                    If LicenseManager.CurrentCustomer.Registered Then
                        If MsgBox(StringTable.LookupString(17902), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                            FeatureManager.LaunchUpgradeToHigherEditionURL()
                        End If
                    Else
                        If MsgBox(StringTable.LookupString(17751), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                            FeatureManager.LaunchBuyURL(True)
                        End If
                    End If
                    Exit Sub
                End If
        End Select

        Dim pasteImmediately As Boolean = False

        If byShortcut AndAlso SettingsModule.Settings.Options_EnableAutopasteForHotkeys Then
            pasteImmediately = True
        ElseIf Not byShortcut AndAlso SettingsModule.Settings.Options_EnableAutopaste Then
            pasteImmediately = True
        End If

        If pasteImmediately Then
            ' Shortcut pastes skip reactivating the last active window; Paste instead refuses when
            ' the main form itself is active.
            Paste(item, Not byShortcut)
        Else
            Copy(item)
        End If
        MainForm.Instance.ClipTable.SelectedClip = item
    End Sub

    ''' <summary>
    ''' An empty item skips the type dispatch but still runs the after-action. Script clips go to
    ''' Paste, which types them and runs the after-action itself, hence the early exit; Paste forces
    ''' typing for scripts, so it never calls back into Copy for them.
    ''' </summary>
    Public Sub Copy(ByVal item As ClipItem, Optional ByVal performAfterAction As Boolean = True)
        If Not item.IsEmpty Then
            Select Case item.Type
                Case ClipItem.TypeEnum.Text
                    Me.CopyText(item)
                Case ClipItem.TypeEnum.RtfText
                    Me.CopyRtfText(item)
                Case ClipItem.TypeEnum.Image
                    Me.CopyImage(item)
                Case ClipItem.TypeEnum.Script
                    Me.Paste(item)
                    Exit Sub
                Case Else
                    Throw New InvalidOperationException(StringTable.LookupString(18156))
            End Select
        End If

        If performAfterAction Then
            Me.PerformAfterAction()
        End If
    End Sub

    ''' <summary>
    ''' Emptiness is judged on the raw content, while the clipboard receives the token-replaced
    ''' text, set both as default text and as UnicodeText.
    ''' </summary>
    Private Sub CopyText(ByVal item As ClipItem)
        Dim textContent As String = Me.TokenReplace(item.Content.ToString())
        If String.IsNullOrEmpty(item.Content.ToString()) Then
            ClipboardHelper.Clear()
        Else
            Dim o As New DataObject()
            o.SetText(textContent)
            o.SetData(DataFormats.UnicodeText, textContent)
            ClipboardHelper.SetDataObject(o)
        End If
    End Sub

    ''' <summary>
    ''' Stores the token-replaced RTF and derives a plain-text form from it. The RTF is loaded into
    ''' a throwaway RichTextBox, its Text is read back and one looked-up string is replaced by
    ''' another, so targets without RTF support still get text.
    ''' </summary>
    Private Sub CopyRtfText(ByVal item As ClipItem)
        Dim rtfContent As String = Me.TokenReplace(item.Content.ToString())
        If String.IsNullOrEmpty(item.Content.ToString()) Then
            ClipboardHelper.Clear()
        Else
            Dim d As New DataObject()
            d.SetData(DataFormats.Rtf, rtfContent)

            Using r As System.Windows.Forms.RichTextBox = New System.Windows.Forms.RichTextBox()
            r.Rtf = rtfContent

            d.SetData(DataFormats.UnicodeText, r.Text.Replace(StringTable.LookupString(18072), StringTable.LookupString(20107)))
            End Using
            ClipboardHelper.SetDataObject(d)
        End If
    End Sub

    ''' <summary>
    ''' Offers the image in three forms on one data object: a temporary file for file-drop targets,
    ''' a PNG stream under a looked-up format name, and a bitmap flattened onto white.
    ''' </summary>
    Private Sub CopyImage(ByVal item As ClipItem)
        Dim objectToPaste As New DataObject()
        If item.Content Is Nothing Then
            ClipboardHelper.Clear()
            Exit Sub
        End If

        Dim img As Image = CType(item.Content, Image)

        ' The file name is the display name plus the encoder extension, with invalid file-name
        ' characters removed; for example, a display name "a:b" becomes "ab" on Windows. Clips
        ' that share a display name and format therefore share one temp path.
        Dim fileName As String = item.GetDisplayName() & Me.GetImageExtension(img)
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            fileName = fileName.Replace(c, String.Empty)
        Next
        Dim path As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, fileName)
        img.Save(path)
        Dim coll As New Specialized.StringCollection()
        coll.Add(path)
        objectToPaste.SetFileDropList(coll)

        Using newBitmap As New Bitmap(img.Width, img.Height, Imaging.PixelFormat.Format32bppArgb)
            Using newGraphic As Graphics = Graphics.FromImage(newBitmap)
                Using ms As New IO.MemoryStream
                    ' A failure to encode the PNG stream is swallowed, so the file-drop and bitmap
                    ' forms are still placed on the clipboard.
                    Try
                        img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                        objectToPaste.SetData(StringTable.LookupString(18074), True, ms)
                    Catch ex As Exception
                    End Try
                    ' Clearing to white before drawing flattens any transparency in the source
                    ' onto white in the 32-bit ARGB copy.
                    newGraphic.Clear(Color.White)
                    newGraphic.DrawImage(img, 0, 0, img.Width, img.Height)
                    newGraphic.Save()
                    ' The clipboard gets its own copy: the Using below disposes newBitmap, and Mono
                    ' reads the data object only when the clipboard is asked.
                    objectToPaste.SetData(DataFormats.Bitmap, True, New Bitmap(newBitmap))
                    ClipboardHelper.SetDataObject(objectToPaste)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Finds the image encoder whose FormatID equals the image's RawFormat GUID; when no encoder
    ''' matches, it returns a looked-up fallback.
    ''' </summary>
    Private Function GetImageExtension(ByVal img As System.Drawing.Image) As String
        Dim format As System.Drawing.Imaging.ImageFormat
        Dim imgCodecs() As System.Drawing.Imaging.ImageCodecInfo
        Dim foundCodec As System.Drawing.Imaging.ImageCodecInfo
        Dim l As Integer
        Dim newFormat As String

        ' Select Case True tests each case in order, so RawFormat is read only after img is known
        ' to be non-null.
        Select Case True
            Case img Is Nothing
                Throw New System.ArgumentNullException(StringTable.LookupString(18078))
            Case img.RawFormat Is Nothing
                Throw New System.ArgumentNullException(StringTable.LookupString(18078))
            Case Else
                format = img.RawFormat
        End Select

        foundCodec = Nothing
        imgCodecs = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders
        For Each imageCodec As System.Drawing.Imaging.ImageCodecInfo In imgCodecs
            If imageCodec.FormatID = img.RawFormat.Guid Then
                foundCodec = imageCodec
                Exit For
            End If
        Next

        ' Encoder extension lists look like "*.JPG;*.JPEG". The lowered list is cut before the
        ' first occurrence of a looked-up string only when that index is above 0; an index of 0 or
        ' -1 returns the whole list.
        If foundCodec Is Nothing Then Return StringTable.LookupString(18094)
        newFormat = foundCodec.FilenameExtension.ToLower()
        l = newFormat.IndexOf(StringTable.LookupString(18083))
        If l > 0 Then Return newFormat.Substring(0, l)
        Return newFormat
    End Function

    Public Sub Paste(ByVal item As ClipItem, Optional ByVal withWindowActivation As Boolean = True)
        If item.IsEmpty Then
            Me.PerformAfterAction()
            Exit Sub
        End If

        ' Script clips are always typed; images and RTF cannot be typed, so a typing setting falls
        ' back to Control_V for them.
        Dim method As Options.PasteMethods = SettingsModule.Settings.Options_PasteMethod
        If item.Type = ClipItem.TypeEnum.Script Then
            method = Options.PasteMethods.Type_Keys
        ElseIf item.Type = ClipItem.TypeEnum.Image AndAlso method = Options.PasteMethods.Type_Keys Then
            method = Options.PasteMethods.Control_V
        ElseIf item.Type = ClipItem.TypeEnum.RtfText AndAlso method = Options.PasteMethods.Type_Keys Then
            method = Options.PasteMethods.Control_V
        End If

        ' The clipboard is filled before the target window is activated, with performAfterAction
        ' off, because this method runs the after-action once at the end.
        If method <> Options.PasteMethods.Type_Keys Then
            Me.Copy(item, performAfterAction:=False)
        End If

        ' If the target window cannot be found or activated, or the main form itself is active, a
        ' status message is shown and the method returns without sending keys or running the
        ' after-action.
        If withWindowActivation Then
            Dim latestActiveWindow As WindowHandle = MainForm.Instance.LastActiveWindow
            If latestActiveWindow Is Nothing Then
                MainForm.Instance.ShowStatus(StringTable.LookupString(18085), False)
                Exit Sub
            Else
                Try
                    latestActiveWindow.Activate()
                Catch ex As Exception
                    MainForm.Instance.ShowStatus(StringTable.LookupString(18014), False)
                    Exit Sub
                End Try
            End If
        Else
            If MainForm.Instance.IsActiveWindowMe Then
                MainForm.Instance.ShowStatus(StringTable.LookupString(18038), False)
                Exit Sub
            End If
        End If

        ' The success flag here means "try again". The loop normally runs once, and only a
        ' Win32Exception on the first attempt sets the flag so the keys are sent a second time; a
        ' second failure shows an error and the loop ends.
        Dim success As Boolean = True
        Dim failAttempts As Integer = 0
        Do While success
            failAttempts += 1
            success = False
            System.Windows.Forms.Application.DoEvents()
            Try
                Select Case method
                    Case Options.PasteMethods.Control_V
                        My.Computer.Keyboard.SendKeys(StringTable.LookupString(17962), True)
                    Case Options.PasteMethods.Shift_Insert
                        My.Computer.Keyboard.SendKeys(StringTable.LookupString(17965), True)
                    Case Options.PasteMethods.Type_Keys
                        ' Ordinary text goes through the preprocess pass of EscapeKeycodes and
                        ' scripts through the key-code passes before SendKeys interprets the
                        ' result.
                        Dim content As String = If(item.IsEmpty, String.Empty, Me.TokenReplace(item.Content.ToString()))
                        If item.Type <> ClipItem.TypeEnum.Script Then
                            content = Me.EscapeKeycodes(content)
                        Else
                            content = Me.EscapeKeycodes(content, False)
                        End If

                        ' New Byte(255) and zeros(&HFF) each span indexes 0 to 255, matching the
                        ' 256-entry key-state table. The state is zeroed while typing, and Finally
                        ' restores the saved copy even if SendKeys throws.
                        Dim kState As Byte() = New Byte(255) {}
                        GetKeyboardState(kState)

                        Dim zeros(&HFF) As Byte
                        Try
                            SetKeyboardState(zeros)
                            My.Computer.Keyboard.SendKeys(content, True)
                        Catch ex As Exception
                            Trace.TraceInformation(ex.Message)
                            MessageBox.Show(StringTable.LookupString(17959), StringTable.LookupString(18305), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            Application.DoEvents()
                            SetKeyboardState(kState)
                        End Try
                End Select

            Catch win32Ex As System.ComponentModel.Win32Exception
                If failAttempts < 2 Then
                    success = True
                Else
                    NativeWindowApi.BringForward(MainForm.Instance)
                    MessageBox.Show(StringTable.LookupString(18320), StringTable.LookupString(18280), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
        Loop
        ' Runs even after the retry loop has given up with an error message.
        Me.PerformAfterAction()
    End Sub

    Private Sub PerformAfterAction()
        Select Case SettingsModule.Settings.Options_AfterPasteAction
            Case Options.AfterPasteActions.Minimize
                MainForm.Instance.Actions.Minimize()
            Case Options.AfterPasteActions.Hide
                MainForm.Instance.Actions.Hide()
            Case Options.AfterPasteActions.Show
                MainForm.Instance.Actions.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Each pass works on the previous pass's output, so the order matters. For ordinary text, one
    ''' pattern's matches are wrapped by PreprocessKeyCodes and a final pattern is replaced by a
    ''' looked-up string. For scripts, a different first pattern is wrapped, then
    ''' RemoveMenuItemKeyCodes and ProcessKeyCodes rewrite further patterns, and the final pattern
    ''' is deleted.
    ''' </summary>
    Private Function EscapeKeycodes(ByVal text As String, Optional ByVal usePreprocess As Boolean = True) As String
        If String.IsNullOrEmpty(text) Then
            Return text
        End If

        Dim r As Regex
        If usePreprocess Then
            r = New Regex(StringTable.LookupString(18277))
        Else
            r = New Regex(StringTable.LookupString(18178))
        End If
        text = r.Replace(text, AddressOf PreprocessKeyCodes)

        If Not usePreprocess Then
            r = New Regex(StringTable.LookupString(18219))
            text = r.Replace(text, AddressOf RemoveMenuItemKeyCodes)
        End If

        If Not usePreprocess Then
            r = New Regex(StringTable.LookupString(18225))
            text = r.Replace(text, AddressOf ProcessKeyCodes)
        End If

        text = System.Text.RegularExpressions.Regex.Replace(text, StringTable.LookupString(16631), If(usePreprocess, StringTable.LookupString(16526), String.Empty))
        Return text
    End Function

    ''' <summary>
    ''' Maps two recognised group-1 values to replacements; any other match is removed, because the
    ''' empty string replaces it.
    ''' </summary>
    Private Shared Function RemoveMenuItemKeyCodes(ByVal match As Match) As String
        Select Case match.Groups(1).Value
            Case StringTable.LookupString(16498)
                Return StringTable.LookupString(16393)
            Case StringTable.LookupString(16384)
                Return StringTable.LookupString(16409)
        End Select
        Return String.Empty
    End Function

    Private Shared Function PreprocessKeyCodes(ByVal match As Match) As String
        Dim wholeMatch As String = match.Captures.Item(0).Value
        Return StringTable.LookupString(16510) + wholeMatch + StringTable.LookupString(16496)
    End Function

    ''' <summary>
    ''' Returns prefix plus suffix. The suffix is group 3 lowered, or group 4 lowered when group 3
    ''' did not match, and the prefix comes from group 1, with several values sharing a prefix. An
    ''' unknown group 1 yields just the suffix, and if neither suffix group matched either, the
    ''' whole match is deleted.
    ''' </summary>
    Private Shared Function ProcessKeyCodes(ByVal match As Match) As String
        Dim suffix As String = ""
        If match.Groups(3).Success Then
            suffix = match.Groups(3).Value.ToLower()
        ElseIf match.Groups(4).Success Then
            suffix = match.Groups(4).Value.ToLower()
        End If

        Dim prefix As String
        Select Case match.Groups(1).Value
            Case StringTable.LookupString(16400)
                prefix = StringTable.LookupString(16424)
            Case StringTable.LookupString(16426)
                prefix = StringTable.LookupString(16424)
            Case StringTable.LookupString(16431)
                prefix = StringTable.LookupString(16421)
            Case StringTable.LookupString(16423)
                prefix = StringTable.LookupString(16443)
            Case StringTable.LookupString(16445)
                prefix = StringTable.LookupString(16436)
            Case StringTable.LookupString(16438)
                prefix = StringTable.LookupString(16847)
            Case StringTable.LookupString(16833)
                prefix = StringTable.LookupString(16847)
            Case Else
                prefix = ""
        End Select
        Return prefix + suffix
    End Function

    ''' <summary>
    ''' Null and empty input are returned unchanged; otherwise each match of the looked-up pattern
    ''' is rewritten by TokenReplacerMethod.
    ''' </summary>
    Private Function TokenReplace(ByVal text As String) As String
        If String.IsNullOrEmpty(text) Then
            Return text
        End If

        Dim r As Regex
        r = New Regex(StringTable.LookupString(16518))
        Return r.Replace(text, AddressOf TokenReplacerMethod)
    End Function

    ''' <summary>
    ''' When group 1 is non-empty, group 2 is emitted instead of an expansion. Otherwise group 3 is
    ''' lowered and looked up. Unknown tokens, and replacers that throw, leave the original match
    ''' text in place; a throwing replacer is also reported through Trace.Fail.
    ''' </summary>
    Private Function TokenReplacerMethod(ByVal match As Match) As String
        Dim replacement As String
        Dim token As String = match.Groups(3).Value
        Dim key As String = token.ToLower()
        If match.Groups(1).Length > 0 Then
            replacement = match.Groups(2).Value
        ElseIf Me.TokenReplacers.ContainsKey(key) Then
            Dim replacer As TokenReplacer = Me.TokenReplacers(key)
            Try
                replacement = replacer.Invoke()
            Catch ex As Exception
                Trace.Fail(StringTable.LookupString(16839) + token + StringTable.LookupString(16865), ex.ToString())
                replacement = match.Value
            End Try
        Else
            replacement = match.Value
        End If
        Return replacement
    End Function
End Class
End Namespace
