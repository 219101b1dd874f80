Namespace FastPaste
Public Module modWaitCursor

    ''' <summary>
    ''' Set when a soft request shows AppStarting as the first request; RemoveWaitCursor at zero and
    ''' RemoveAllWaitCursors clear it.
    ''' </summary>
    Private m_bShowingWaitCursor As Boolean

    Private m_lWaitCursorCount As Integer = 0

    Public Sub ShowWaitCursor(Optional ByVal bSoftWait As Boolean = False)
        'This sub sets the cursor to a wait cursor.  After incrementing the 
        'internal counter and if no waiting cursor is being show then the busy
        'cursor is set.
        If bSoftWait Then
            ' A later soft request keeps AppStarting only if that is already showing; it never
            ' replaces a WaitCursor set by an earlier hard request.
            If (m_lWaitCursorCount > 0) Then
                If (m_bShowingWaitCursor = True) Then
                    System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.AppStarting
                    m_bShowingWaitCursor = True
                Else
                    System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                End If
            Else
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.AppStarting
                m_bShowingWaitCursor = True
            End If
        Else
            If m_lWaitCursorCount > 0 AndAlso m_bShowingWaitCursor Then
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.AppStarting
            Else
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                m_bShowingWaitCursor = False
            End If
        End If

        ' The count goes up only after the cursor is chosen, so the checks above see earlier
        ' requests only, and zero means this is the first.
        m_lWaitCursorCount = m_lWaitCursorCount + 1

    End Sub

    Public Sub EnsureWaitCursor()
        'This sub sets the cursor to a wait cursor.  This sub can be called
        'when a wait cursor might have been set using ShowWaitCursor with the
        'Soft-Wait toggled on.

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

    End Sub


    Public Sub RemoveWaitCursor()
        'this sub reduces the wait cursor counter by one.  When it reaches 0
        'the default cursor is set

        Dim lTemp As Integer = m_lWaitCursorCount - 1
        ' Clamped so that extra removes leave the count at zero, not negative, and the next show
        ' is treated as the first.
        If lTemp < 0 Then lTemp = 0
        m_lWaitCursorCount = lTemp
        ' Only the last outstanding request restores the default cursor; for example, three shows
        ' need three removes.
        If m_lWaitCursorCount = 0 Then
            m_bShowingWaitCursor = False
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End If
    End Sub

    Public Sub RemoveAllWaitCursors()
        'removes all wait cursor requests and returns the cursor to the
        'default state

        m_lWaitCursorCount = 0
        m_bShowingWaitCursor = False
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub


End Module
End Namespace
