' Adds a completion pop-up to a rich text box. After each key release, the text before the caret
' is matched against IntelliSenseSource, and the matching entries fill a child list box placed
' under the caret. While that list is shown, Up, Down, Enter, Tab and Escape drive it. Choosing an
' entry by key or by click replaces the matched tail with the whole entry, and a mouse release in
' the text hides the list.
Imports System.Drawing
Imports System.Windows.Forms

Partial Class IntelliSenseRichTextBox


    ''' <summary>
    ''' IntelliSense liststring
    ''' </summary>
    <System.ComponentModel.Category("Misc")> _
    <System.ComponentModel.DefaultValue(GetType(AutoCompleteStringCollection), Nothing)> _
    Public Property IntelliSenseSource As AutoCompleteStringCollection = Nothing
    ''' <summary>
    ''' IntelliSense string comparsion method
    ''' </summary>
    <System.ComponentModel.DefaultValue(StringComparison.CurrentCultureIgnoreCase)> _
    <System.ComponentModel.Category("Misc")> _
    Public Property IntelliSenseComparison As StringComparison = StringComparison.CurrentCultureIgnoreCase

    Public ReadOnly Property IntelliSenseShown As Boolean
        Get
            ' False until the list is first created on demand.
            Return _intelliSenseList IsNot Nothing AndAlso _intelliSenseList.Visible
        End Get
    End Property

    Private WithEvents _intelliSenseList As ListBox = Nothing

    Private Sub ShowIntelliSense()
        Dim i = Me.SelectionStart
        Dim pos = Me.GetPositionFromCharIndex(i)
        Dim lb = GetIntelliSenseList()
        pos.Y += Font.Height
        ' Keeps the list inside the box. At width 300, with a 120-wide list and caret X 250, X
        ' becomes 178; when the list would be too low, it flips above the caret line.
        If pos.X + lb.Width > Me.Width Then
            pos.X = Math.Max(0, Me.Width - lb.Width - 2)
        End If
        If pos.Y + lb.Height > Me.Height Then
            pos.Y = Math.Max(0, pos.Y - lb.Height - 2 - Font.Height)
        End If
        lb.Location = pos
        lb.Visible = True
    End Sub

    Private Sub HideIntelliSense()
        GetIntelliSenseList().Visible = False
    End Sub
    ''' <summary>
    ''' Fills the list with each entry whose start matches the text just before the caret. The
    ''' former selected position is kept, clamped to the new count, or becomes -1 when the list is
    ''' empty.
    ''' </summary>
    Private Function FillIntelliSenseList(lb As ListBox) As Boolean
        Dim i As Integer = lb.SelectedIndex
        lb.Items.Clear()
        If IntelliSenseSource Is Nothing Then
            Return False
        Else
            For Each s In IntelliSenseSource
                Dim str = s.ToString
                Dim l = CompleteString(Text.Substring(0, Me.SelectionStart), str)
                If l > 0 Then
                    If l < str.Length Then
                        lb.Items.Add(s)
                    Else
                        ' An entry already typed in full empties the list and stops the scan, so
                        ' the pop-up hides.
                        lb.Items.Clear()
                        Exit For
                    End If
                End If
            Next
        End If
        lb.SelectedIndex = Math.Min(lb.Items.Count - 1, Math.Max(i, 0))
        Return lb.Items.Count > 0
    End Function
    ''' <summary>
    ''' Returns the length of the longest end of s that begins search, trying the longest first. For
    ''' s "print(fo" and search "foo", s is cut to "(fo", which fails; then "fo" matches and 2 is
    ''' returned. The result never exceeds the length of search.
    ''' </summary>
    Private Function CompleteString(s As String, search As String) As Integer
        s = s.Substring(Math.Max(0, s.Length - search.Length))
        If System.[String].IsNullOrEmpty(s) Then Return 0
        Dim i = 0
        While i <= s.Length - 1
            If search.StartsWith(s.Substring(i), IntelliSenseComparison) Then
                Return s.Length - i
            End If
            i += 1
        End While
        Return 0
    End Function
    Private Function GetIntelliSenseList() As ListBox
        If _intelliSenseList Is Nothing Then
            _intelliSenseList = New ListBox()
            _intelliSenseList.Visible = False
            _intelliSenseList.Cursor = Cursors.Arrow
            ' Added as a child control, so its Location is relative to the text box.
            Controls.Add(_intelliSenseList)
        End If
        Return _intelliSenseList
    End Function
    Private Sub _intelliSenseList_Click(sender As Object, e As EventArgs) Handles _intelliSenseList.Click
        InsertSelectedIntelliSenseItem()
    End Sub
    Private Sub InsertSelectedIntelliSenseItem()
        Dim lb As ListBox = GetIntelliSenseList()
        If lb.SelectedItem IsNot Nothing Then
            Dim str As String = lb.SelectedItem.ToString()
            Dim i = Me.SelectionStart
            ' The matched tail before the caret and any selected text are replaced by the item;
            ' the caret ends just after the item. The rest of the text keeps its format and the
            ' undo history.
            Dim tail = CompleteString(Text.Substring(0, Me.SelectionStart), str)
            Me.Select(i - tail, tail + SelectionLength)
            Me.SelectedText = str
        End If
        HideIntelliSense()
    End Sub
    ''' <summary>
    ''' Set when KeyDown consumes a key, so that the matching KeyUp does not refill and reshow the
    ''' list that Enter, Tab or Escape just closed.
    ''' </summary>
    Private _handled As Boolean = False
    Private Sub RichTextBoxIntelliSense_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not e.Handled Then
            If IntelliSenseShown Then
                Dim lb = GetIntelliSenseList()
                If e.KeyCode = Keys.Up AndAlso e.Modifiers = 0 Then
                    lb.SelectedIndex = Math.Max(0, lb.SelectedIndex - 1)
                    e.Handled = True
                ElseIf e.KeyCode = Keys.Down AndAlso e.Modifiers = 0 Then
                    lb.SelectedIndex = Math.Min(lb.Items.Count - 1, lb.SelectedIndex + 1)
                    e.Handled = True
                ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = 0 Then
                    InsertSelectedIntelliSenseItem()
                    e.Handled = True
                ElseIf e.KeyCode = Keys.Tab AndAlso e.Modifiers = 0 Then
                    InsertSelectedIntelliSenseItem()
                    e.Handled = True
                ElseIf e.KeyCode = Keys.Escape Then
                    HideIntelliSense()
                    e.Handled = True
                End If
            End If
            If e.Handled Then
                ' Stops Enter or Tab from also being typed into the text.
                e.SuppressKeyPress = True
                _handled = True
            End If
        End If
    End Sub


    Private Sub RichTextBoxIntelliSense_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If _handled Then
            _handled = False
            Return
        End If
        ' Every other key release recomputes the matches, so typing or deleting updates or hides
        ' the list.
        If Not e.SuppressKeyPress Then
            If IntelliSenseSource IsNot Nothing Then
                Dim lb = GetIntelliSenseList()
                If e.Handled Then
                    HideIntelliSense()
                Else
                    If FillIntelliSenseList(lb) Then
                        ShowIntelliSense()
                    Else
                        HideIntelliSense()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub RichTextBoxIntelliSense_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        ' A click can move the caret away from the matched text, so the list is hidden.
        HideIntelliSense()
        Return
    End Sub
End Class
