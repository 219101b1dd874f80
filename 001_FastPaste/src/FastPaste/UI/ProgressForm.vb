Namespace FastPaste.UI
Public Class ProgressForm


    'Return or set the minimum value of the progress bar.
    Public Property MinimumProgress() As Integer
        Get
            Return MyProgressBar.Minimum
        End Get
        Set(ByVal value As Integer)
            MyProgressBar.Minimum = value
        End Set
    End Property

    'Return or set the maximum value of the progress bar.
    Public Property MaximumProgress() As Integer
        Get
            Return MyProgressBar.Maximum
        End Get
        Set(ByVal value As Integer)
            MyProgressBar.Maximum = value
        End Set
    End Property

    'Return or set the current value of the progress bar.  
    'If the value is set outside the minimum or maximum, it is set to the min or max, 
    'respectively.
    Public Property Progress() As Integer
        Get
            Return MyProgressBar.Value
        End Get
        Set(ByVal value As Integer)
            ' ProgressBar.Value throws outside Minimum..Maximum, so out-of-range values are
            ' clamped: with 0..100, setting 150 gives 100 and -5 gives 0.
            If value <= MaximumProgress AndAlso value >= MinimumProgress Then
                MyProgressBar.Value = value
            ElseIf value > MaximumProgress Then
                MyProgressBar.Value = MaximumProgress
            Else 'value < minimum
                MyProgressBar.Value = MinimumProgress
            End If
        End Set
    End Property

    'Return or set whether a progress bar will appear in the form.
    Public Property ShowProgress() As Boolean
        Get
            Return MyProgressBar.Visible
        End Get
        Set(ByVal value As Boolean)
            MyProgressBar.Visible = value
        End Set
    End Property

    'Return or set the amount added to the progress bar when the PerformStep 
    'method is called.
    Public Property [Step]() As Integer
        Get
            Return MyProgressBar.Step
        End Get
        Set(ByVal value As Integer)
            MyProgressBar.Step = value
        End Set
    End Property

    'Return or set how the progress bar reports progress to the user.
    Public Property ProgressStyle() As System.Windows.Forms.ProgressBarStyle
        Get
            Return MyProgressBar.Style
        End Get
        Set(ByVal value As System.Windows.Forms.ProgressBarStyle)
            MyProgressBar.Style = value
        End Set
    End Property

    'Return or set a string to display next to the progress bar.
    Public Property Message() As String
        Get
            Return MessageLabel.Text
        End Get
        Set(ByVal value As String)
            MessageLabel.Text = value
        End Set
    End Property

    'Advance the current position of the progress bar by the amount of the Step
    'property.  If amount is specified, the progress bar is advanced by that amount.
    Public Sub PerformStep(Optional ByVal amount As Integer = 0)
        ' The bar's own PerformStep throws in Marquee style, so Marquee and explicit amounts go
        ' through Progress, which clamps; with Marquee and no amount this adds zero and nothing
        ' changes.
        If amount = 0 AndAlso MyProgressBar.Style <> ProgressBarStyle.Marquee Then
            MyProgressBar.PerformStep()
        Else
            Progress += amount
        End If
    End Sub

    Public Overloads Sub Show()
        MyBase.Show()
        Me.Refresh()
    End Sub

    Public Overloads Sub Show(ByVal owner As IWin32Window)
        'Center the form over the owner when the owner is a form.
        Dim parent As Form = Nothing
        If TypeOf owner Is System.Windows.Forms.Form Then parent = DirectCast(owner, Form)

        If Not parent Is Nothing Then
            ' Must be Manual before MyBase.Show, or the designer's CenterScreen overrides the Left
            ' and Top set here.
            Me.StartPosition = FormStartPosition.Manual
            ' Centres on the owner: owner Left 100, Width 600 and this Width 300 give 100 + 300 -
            ' 150 = 250.
            Me.Left = CInt(parent.Left + parent.Width / 2 - Me.Width / 2)
            Me.Top = CInt(parent.Top + parent.Height / 2 - Me.Height / 2)
        End If
        MyBase.Show(owner)
        ' Refresh paints at once instead of waiting for the message loop.
        Me.Refresh()
        If Not parent Is Nothing Then parent.Refresh()
    End Sub

    ''' <summary>
    ''' Shows modelessly and returns at once; the caller is not blocked.
    ''' </summary>
    Public Overloads Sub ShowDialog()
        Show()
    End Sub

    Public Overloads Sub ShowDialog(ByVal owner As IWin32Window)
        Show(owner)
    End Sub

End Class
End Namespace
