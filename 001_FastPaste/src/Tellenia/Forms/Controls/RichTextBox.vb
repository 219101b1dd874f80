Imports System.Windows.Forms
Namespace Tellenia.Forms.Controls
    Partial Public Class RichTextBox
        Inherits System.Windows.Forms.RichTextBox

        ''' <summary>
        ''' List with possible values to enter
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.AutoCompleteStringCollection), Nothing)> _
        <System.ComponentModel.Category("Misc")> _
        Public Property IntelliSenseSource As AutoCompleteStringCollection = Nothing

        ''' <summary>
        ''' comparsion method to find possible entries for intellisence
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        <System.ComponentModel.DefaultValue(StringComparison.CurrentCultureIgnoreCase)> _
        <System.ComponentModel.Category("Misc")> _
        Public Property IntelliSenseComparison As StringComparison = StringComparison.CurrentCultureIgnoreCase

        ''' <summary>
        ''' True if intellisence is shown
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public ReadOnly Property IntelliSenseShown As Boolean
            Get
                ' False until the list is created on first use.
                Return _intelliSenseList IsNot Nothing AndAlso _intelliSenseList.Visible
            End Get
        End Property

        ''' <summary>
        ''' Controlbox for intellisence
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Private WithEvents _intelliSenseList As ListBox = Nothing

        ''' <summary>
        ''' True if intellisence was updated by keyboard
        ''' </summary>
        ''' <remarks></remarks>
        Private _intelliSenseDirty As Boolean = False

        ''' <summary>
        ''' Show the intelliSenseList
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ShowIntelliSenseList()

            ' Positions are in this editor's client coordinates. They also suit the list, which is
            ' a child of this editor.
            Dim charIndex As Integer = SelectionStart
            Dim lineNo As Integer = GetLineFromCharIndex(charIndex)
            Dim oPoint As Point = GetPositionFromCharIndex(charIndex)

            With GetIntelliSenseList()

                'y new line with 1 char padding
                oPoint.Y += Font.Height

                'fix if X is out of bounds
                If oPoint.X + .Width > Me.Width Then

                    ' Keeps the list's right edge 2 px inside. E.g. width 300 and list width 120
                    ' give X = 178.
                    oPoint.X = Math.Max(0, Me.Width - .Width - 2)

                End If

                'fix if new Y is out of bounds
                If oPoint.Y + .Height > Me.Height Then

                    'show intellisence above current line
                    oPoint.Y = Math.Max(0, oPoint.Y - .Height - 2 - Font.Height)

                End If

                ' Both coordinates are clamped at 0, so an editor smaller than the list still
                ' shows it from the top-left.
                .Location = oPoint

                .Visible = True

            End With

        End Sub

        ''' <summary>
        ''' hide the intelliSenseList
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub HideIntelliSenseList()

            With GetIntelliSenseList()

                .Visible = False

            End With

        End Sub

        ''' <summary>
        ''' Updates the dropdownlist data
        ''' </summary>
        ''' <param name="oList">control to update</param>
        ''' <returns>True if a possibility is found</returns>
        ''' <remarks></remarks>
        Private Function UpdateIntelliSenseOptions(ByVal oList As ListBox) As Boolean

            'necessary to preserver selection
            With oList

                ' The index is kept across the clear and reapplied afterwards, clamped to the new
                ' item count.
                Dim lastSelectedIndex As Integer = .SelectedIndex


                'update info
                .Items.Clear()

                ' Items are already cleared at this point, so a missing source leaves an empty
                ' list and reports no match.
                If IntelliSenseSource Is Nothing Then

                    Return False

                End If

                For Each oSuggestion In IntelliSenseSource

                    Dim cSuggestion As String = oSuggestion.ToString

                    ' Only the text before the caret is matched. Text after the caret never
                    ' affects the suggestions.
                    Dim matchlen As Integer = CalculateOverlappingCharacters(Text.Substring(0, SelectionStart), cSuggestion)

                    If matchlen > 0 Then

                        ' A suggestion already fully typed before the caret ends the search with
                        ' an empty list. This also hides any other suggestions that matched.
                        If matchlen < cSuggestion.Length Then

                            'this item has to be added
                            .Items.Add(oSuggestion)

                        Else

                            'immediate match, so there's no need to show more info
                            .Items.Clear()

                            Exit For

                        End If

                    Else

                        'no match
                    End If

                Next

                ' E.g. previous index 3 with 2 items gives 1, and previous -1 gives 0. With no
                ' items the result is -1, which clears the selection.
                .SelectedIndex = Math.Min(.Items.Count - 1, Math.Max(lastSelectedIndex, 0))

            End With

            Return oList.Items.Count > 0

        End Function

        ''' <summary>
        ''' Determines how much characters on the front of partial overlap with the end of total.
        ''' That way the error can easily be detected, and the recommendation can be integrated in the text
        ''' </summary>
        ''' <param name="partial"></param>
        ''' <param name="total"></param>
        ''' <returns>the number characters that overlap the other item</returns>
        ''' <remarks></remarks>
        Private Function CalculateOverlappingCharacters(ByVal [partial] As String, ByVal total As String) As Integer

            ' Only the last total.Length characters can overlap the start of total. E.g. partial
            ' "select fo" and total "for" keeps " fo". That fails, then "fo" matches, giving 2.
            [partial] = [partial].Substring(Math.Max(0, [partial].Length - total.Length))

            'If one of the two inputs has no value, none will overlap
            If String.IsNullOrEmpty([partial]) Then

                ' Nothing in an Integer function yields 0, which means no overlap.
                Return Nothing

            End If

            'now check the span of characters
            Dim lastIndex As Integer = [partial].Length - 1

            ' The longest suffix is tried first, so the largest overlap wins.
            For i As Integer = 0 To lastIndex

                If total.StartsWith([partial].Substring(i), IntelliSenseComparison) Then

                    Return [partial].Length - i

                End If

            Next

            'no matching characters
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns correct intellisence control
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetIntelliSenseList() As ListBox

            With _intelliSenseList

                ' The list is created lazily, hidden, and added as a child, so its Location is
                ' relative to this editor.
                If Me._intelliSenseList Is Nothing Then

                    Me._intelliSenseList = New ListBox

                    With Me._intelliSenseList

                        .Visible = False

                    End With

                    'set the cursor
                    With Me._intelliSenseList

                        ' Cursor is ambient in Windows Forms. Without this line the list would
                        ' show the editor's text cursor.
                        .Cursor = Cursors.Arrow

                    End With

                    Me.Controls.Add(Me._intelliSenseList)

                End If

            End With

            Return _intelliSenseList

        End Function

        ''' <summary>
        ''' Eventhandler for intellisence selection
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub oIntelliSenseList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _intelliSenseList.Click

            'add selection to editor
            InsertSelectedIntelliSenseListAndClose()

        End Sub

        ''' <summary>
        ''' Adds the selection to the cursor and closes the dropdown box
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InsertSelectedIntelliSenseListAndClose()

            With GetIntelliSenseList()

                If .SelectedItem IsNot Nothing Then

                    Dim cSelected As String = .SelectedItem.ToString
                    ' The part of the word already typed before the caret is cut off and replaced
                    ' by the whole suggestion, and any selected text is dropped. E.g. "sel" with
                    ' caret at 3 and "select" gives "select" with the caret at 6. Only that part
                    ' is replaced, so the rest of the text keeps its format and the undo history.
                    Dim pos As Integer = SelectionStart

                    'between cursor and word base
                    Dim overlap As Integer = CalculateOverlappingCharacters(Text.Substring(0, SelectionStart), cSelected)
                    [Select](pos - overlap, overlap + Me.SelectionLength)
                    SelectedText = cSelected

                End If

            End With

            ' The list is hidden even when nothing was selected.
            HideIntelliSenseList()

        End Sub

        ''' <summary>
        ''' KeyDown event handler
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyClass.KeyDown

            'Don't process the keyEvent when handled already.
            If e.Handled Then Return

            ' Keys are intercepted only while the list is visible. Otherwise they reach the editor
            ' normally.
            If IntelliSenseShown Then

                With GetIntelliSenseList()

                    Select Case e.KeyCode

                        Case Keys.Up

                            If e.Modifiers = Keys.None Then

                                ' Up stops at the first item.
                                .SelectedIndex = Math.Max(0, .SelectedIndex - 1)

                                e.Handled = True

                            End If

                        Case Keys.Down

                            If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.None Then

                                ' Down stops at the last item.
                                .SelectedIndex = Math.Min(.Items.Count - 1, .SelectedIndex + 1)

                                e.Handled = True

                            End If

                        Case Keys.Enter

                            ' Enter and Tab without modifiers accept the suggestion instead of
                            ' typing a line break or tab. With modifiers they reach the editor.
                            If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then

                                'insert selection and close popupbox
                                InsertSelectedIntelliSenseListAndClose()

                                e.Handled = True

                            End If

                        Case Keys.Tab

                            If e.KeyCode = Keys.Tab AndAlso e.Modifiers = Keys.None Then

                                'insert selection and close popupbox
                                InsertSelectedIntelliSenseListAndClose()

                                e.Handled = True

                            End If

                        Case Keys.Escape

                            ' Escape closes the list whatever modifiers are held.
                            HideIntelliSenseList()

                            e.Handled = True

                    End Select

                End With

            End If

            ' SuppressKeyPress keeps the key from being typed. The dirty flag makes the matching
            ' KeyUp skip the refresh, which would otherwise reopen the list.
            If e.Handled Then

                e.SuppressKeyPress = True

                _intelliSenseDirty = True

            End If

        End Sub

        ''' <summary>
        ''' KeyUp event handler
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub oRTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyClass.KeyUp

            'Ignore Context specific commands when already processed by _KeyDown
            If _intelliSenseDirty Then

                ' The flag is cleared on the first KeyUp, so one release is skipped per handled
                ' KeyDown.
                _intelliSenseDirty = False

                Return

            End If

            If Not e.SuppressKeyPress AndAlso Not Me.IntelliSenseSource Is Nothing Then

                ' The refresh runs on KeyUp, because by then Text and SelectionStart include the
                ' typed character.
                Dim o As ListBox = GetIntelliSenseList()

                'after other possible events, so use this text
                If Not e.Handled AndAlso UpdateIntelliSenseOptions(o) Then

                    'show if we actually found something to show
                    ShowIntelliSenseList()

                Else

                    'else hide the list
                    HideIntelliSenseList()

                End If

            End If

        End Sub

        ''' <summary>
        ''' MouseClick event handler
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub oRTB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseUp

            'hide the list
            HideIntelliSenseList()

        End Sub


    End Class

End Namespace
