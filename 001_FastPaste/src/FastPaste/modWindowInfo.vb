Imports System.ComponentModel

Namespace FastPaste
''' <summary>
''' Immutable snapshot of window state, location and size; type conversion goes through
''' WindowInfoConverter.
''' </summary>
<TypeConverter(GetType(WindowInfoConverter))>
Public Structure WindowInfo
	Public Sub New(ByVal WindowState As FormWindowState, ByVal Location As Point, ByVal Size As Size)
		Me.m_eWindowState = WindowState
		Me.m_ptLocation = Location
		Me.m_szSize = Size
	End Sub

	Private ReadOnly m_eWindowState As FormWindowState
	Public ReadOnly Property WindowState() As FormWindowState
		Get
			Return Me.m_eWindowState
		End Get
	End Property

	Private ReadOnly m_ptLocation As Point
	Public ReadOnly Property Location() As Point
		Get
			Return Me.m_ptLocation
		End Get
	End Property

	Private ReadOnly m_szSize As Size
	Public ReadOnly Property Size() As Size
		Get
			Return Me.m_szSize
		End Get
	End Property
End Structure

Public MustInherit Class modWindowInfo
#Region "Vars: Private"
	''' <summary>
	''' Filled on first use and never refreshed, so monitor changes made later are not seen.
	''' </summary>
	Private Shared m_rctAllScreensDimensions As Rectangle = Nothing

	Public Shared SystemDialogShown As Boolean = False
#End Region

#Region "Public"
	''' <summary>
	''' Width and Height act as right and bottom edges. That holds for the rectangle built below and
	''' for the primary screen, which starts at 0,0. Example: edges 1920x1080, location (1800,100),
	''' size 400x300 gives X = 1520. The right and bottom clamps run last, so a window larger than
	''' the area may end up left of or above it.
	''' </summary>
	Public Shared Function PreventOutOfScreen(ByVal Location As Point, ByVal Size As Size) As Point
		Dim rctScreen As Rectangle = GetAllScreensDimensions()

		With rctScreen
			' Define bounds
			If Location.X < .X Then Location.X = .X

			If Location.Y < .Y Then Location.Y = .Y

			If (Location.X + Size.Width) > .Width Then
				Location.X = .Width - Size.Width
			End If

			If (Location.Y + Size.Height) > .Height Then
				Location.Y = .Height - Size.Height
			End If
		End With

		Return Location
	End Function

	Public Shared Function GetAllScreensDimensions() As Rectangle
		If m_rctAllScreensDimensions = Nothing Then m_rctAllScreensDimensions = LoadAllScreensDimensions()
		Return m_rctAllScreensDimensions
	End Function

	Private Shared Function LoadAllScreensDimensions() As Rectangle
		' Starting at 0,0 keeps the origin inside; X and Y only move negative, and Width and
		' Height keep the largest Right and Bottom. Example: screens (-1280,0,1280,1024) and
		' (0,0,1920,1080) give X = -1280, Width = 1920, Height = 1080.
		Dim rctAll As New Rectangle(0, 0, 0, 0)
		For Each scrnNext As Screen In System.Windows.Forms.Screen.AllScreens
			Dim rctNext As Rectangle = scrnNext.Bounds

			If rctNext.X < rctAll.X Then rctAll.X = scrnNext.Bounds.X
			If rctNext.Y < rctAll.Y Then rctAll.Y = scrnNext.Bounds.Y
			If rctNext.Right > rctAll.Width Then rctAll.Width = scrnNext.Bounds.Right
			If rctNext.Bottom > rctAll.Height Then rctAll.Height = scrnNext.Bounds.Bottom
		Next

		If System.Windows.Forms.Screen.AllScreens.Length <= 1 Then
			Return System.Windows.Forms.Screen.PrimaryScreen.Bounds
		Else
			Return rctAll
		End If
	End Function

	''' <summary>
	''' Searches for active modal form in owner form hierarchy.
	''' </summary>
	Public Shared Function FindActiveModalForm(ByVal frmOwner As Form) As Form
		' Follows the first modal owned form down the chain and returns the deepest one, or
		' Nothing.
		For Each frmTemp As Form In frmOwner.OwnedForms
			If frmTemp.Modal Then
				Dim frmActive As Form = FindActiveModalForm(frmTemp)

				If frmActive Is Nothing Then frmActive = frmTemp

				Return frmActive
			End If
		Next
		Return Nothing
	End Function

	''' <summary>
	''' Since we're runing partly minimized to the tray or hidden in the background we might get
	''' into a situation where some system modal dialog is shown (like maybe a file save/open dialog)
	''' and the only way MW is there is not by seeing it but by the in taskbar indicated application.
	''' With the active program window being hidden any explorers or other dialogs might bring up
	''' this apps form and leave it in the background. We handle this by explicitly setting the FP form
	''' which is active before showing a system dialog as it's owner which makes the system dialog to
	''' always show up in front of the FP form.
	''' </summary>
	Public Function ShowSystemDialog(ByVal cDlg As CommonDialog, ByVal frmOwner As Form) As DialogResult
		Try
			' Finally clears the flag even if the dialog throws.
			SystemDialogShown = True

			Trace.Assert(Not (frmOwner Is Nothing), "Sytem dialog form owner is nothing though it shouldn't.")

			Return cDlg.ShowDialog(frmOwner)
		Finally
			SystemDialogShown = False
		End Try
	End Function
#End Region

#Region "Window Info"
	''' <summary>
	''' Returns true if any other window of this process is shown.
	''' </summary>
	Public Shared Function AnyModalFormShown() As Boolean
		' Checks a thread-modal state, an open system dialog, then a modal form owned by the main
		' form.
		If modMessageListener.ThreadModal Then
			Return True
		ElseIf SystemDialogShown Then
			Return True
		ElseIf modMain.frmMainInstance IsNot Nothing AndAlso FindActiveModalForm(modMain.frmMainInstance) IsNot Nothing Then
			Return True
		End If

		Return False
	End Function
#End Region
End Class
End Namespace
