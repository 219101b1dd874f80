' Walks a control tree and wires handlers so date-time pickers and numeric spinners step their
' value from the mouse wheel, and spinners also from plus and minus keys. InstallNumericMagic
' finds each picker and spinner and attaches handlers; the private handlers turn wheel direction
' or key into one up or down step. Handlers are only ever added here, never removed.
Imports FastPaste

Friend Module ControlTweaks
    ''' <summary>
    ''' Each level looks only at direct children; pickers and spinners are not searched further, and
    ''' only other controls that have children are recursed into.
    ''' </summary>
    Public Sub InstallNumericMagic(ByVal ctl As System.Windows.Forms.Control)
        For Each ctlChild As System.Windows.Forms.Control In ctl.Controls
            If TypeOf ctlChild Is System.Windows.Forms.DateTimePicker Then

                AddHandler ctlChild.MouseWheel, AddressOf DateTimePicker_MouseWheel
                ' A fixed hh:mm or time format is replaced by the user's short time format
                With DirectCast(ctlChild, System.Windows.Forms.DateTimePicker)
                    ' The hh:mm match ignores case, so "HH:mm" is replaced too.
                    If (.Format = DateTimePickerFormat.Custom AndAlso .CustomFormat.ToLowerInvariant() = "hh:mm") Or _
                         (.Format = DateTimePickerFormat.Time) Then
                        .CustomFormat = GetShortTimeStringFormat()
                        .Format = DateTimePickerFormat.Custom
                    End If
                End With

            ElseIf TypeOf ctlChild Is NumericUpDown Then

                ' NumericUpDown control
                AddHandler ctlChild.MouseWheel, AddressOf NumericUpDown_MouseWheel
                AddHandler ctlChild.KeyDown, AddressOf NumericUpDown_KeyDown

            Else
                ' See if there are children
                If ctlChild.Controls.Count > 0 Then
                    InstallNumericMagic(ctlChild)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pickers have no step method, so the wheel becomes an Up or Down keystroke sent to the
    ''' focused control; a positive Delta steps up, while zero or negative steps down.
    ''' </summary>
    Private Sub DateTimePicker_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Delta > 0 Then
            SendKeys.Send("{UP}")
        Else
            SendKeys.Send("{DOWN}")
        End If
    End Sub
    Private Sub NumericUpDown_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ctl As NumericUpDown = DirectCast(sender, NumericUpDown)
        If ctl Is Nothing Then Exit Sub
        ' Marking the event handled lets later wheel processing that honours the flag skip it, and
        ' an event already marked handled is ignored so the value is not stepped twice.
        Dim hme As HandledMouseEventArgs = DirectCast(e, HandledMouseEventArgs)
        If Not hme Is Nothing Then
            If hme.Handled Then Exit Sub
            hme.Handled = True
        End If
        ' Each event makes exactly one UpButton or DownButton call, whatever the size of Delta, so
        ' one event moves the value by one Increment.
        If e.Delta > 0 Then
            ctl.UpButton()
        Else
            ctl.DownButton()
        End If
    End Sub

    Private Sub NumericUpDown_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim ctl As NumericUpDown = DirectCast(sender, NumericUpDown)
        If ctl Is Nothing Then Exit Sub
        ' Only presses with no modifier count. Both the main-keyboard and keypad plus and minus
        ' keys step, and SuppressKeyPress stops the character from also being typed into the box.
        If Control.ModifierKeys = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Oemplus, Keys.Add
                    ctl.UpButton()
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Exit Sub
                Case Keys.OemMinus, Keys.Subtract
                    ctl.DownButton()
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Exit Sub
            End Select
        End If
    End Sub
End Module
