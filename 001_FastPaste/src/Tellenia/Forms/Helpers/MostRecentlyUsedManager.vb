' Keeps a list of recently used file paths, newest first. The list is stored as string values
' file0, file1 and so on under the Mru subkey of RegistryPath in HKEY_CURRENT_USER. It loads
' lazily on first use through Items, Add, Remove, Clear or the opening of the parent menu. It is
' written back only by an explicit Save, which does nothing if the list was never loaded. When the
' parent of MenuItem opens, MenuItem's drop-down is rebuilt and each entry raises
' MostRecentlyUsedClicked with its full path. The class is also its own ICustomFormatter and
' IFormatProvider, and applies the same display naming.
Imports System.ComponentModel
Imports Tellenia.Utils


Namespace Tellenia.Forms.Helpers
''' <summary>
''' Event arguments for MostRecentlyUsed event
''' </summary>
Public Class MostRecentlyUsedEventArgs

    ' Fields...
    Private m_File As String = Nothing

    ''' <summary>
    ''' File related to this event
    ''' </summary>
    Public ReadOnly Property File() As String
        Get
            Return m_File
        End Get
    End Property

    Public Sub New(ByVal file As String)
        m_File = file
    End Sub

End Class

''' <summary>
''' Delegate for MostRecentlyUsedClicked event
''' </summary>
Public Delegate Sub MostRecentlyUsedClickedHandler( _
    ByVal sender As MostRecentlyUsedManager, ByVal args As MostRecentlyUsedEventArgs)

''' <summary>
''' MostRecentlyUsed (Mru) class helps you manager list of most recently
''' used files. List stores in registry. After initialization you just call
''' MostRecentlyUsed.Add method with your file name each time, your user open
''' new file. Method for loading list from registry automatically called.
''' </summary>
Public Class MostRecentlyUsedManager : Inherits Component : Implements ICustomFormatter, IFormatProvider

    ''' <summary>
    ''' Value names are this prefix plus a zero-based index, so slot 0 holds the newest file.
    ''' </summary>
    Private Const ItemPrefix As String = "file"

    ' Fields...
    Private m_MaximumDisplayNameLength As Integer = 40
    ''' <summary>
    ''' Caps the list. Load reads only this many slots and Save clears only this many.
    ''' </summary>
    Private m_MaximumLength As Integer = 10
    Private m_CurrentDirectory As String = Nothing
    Private m_RegistryPath As String = Nothing
    Private m_MenuItem As ToolStripMenuItem = Nothing
    Private m_IsLoaded As Boolean = False
    Private WithEvents menuItemParent As ToolStripMenuItem = Nothing

    ''' <summary>
    ''' Provides access to list of stored MRU items 
    ''' </summary>
    Private m_Items As New List(Of String)

    <DefaultValue(40)> _
    Public Property MaximumDisplayNameLength() As Integer
        Get
            Return m_MaximumDisplayNameLength
        End Get
        Set(ByVal value As Integer)
            m_MaximumDisplayNameLength = value
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property MaximumLength() As Integer
        Get
            Return m_MaximumLength
        End Get
        Set(ByVal value As Integer)
            ' Values below 1 become 1. Lowering the cap trims the oldest entries without loading
            ' first: with 10 items, setting 6 runs RemoveRange(6, 4) and keeps the newest 6.
            value = Math.Max(value, 1)
            m_MaximumLength = value
            If m_Items.Count > m_MaximumLength Then
                m_Items.RemoveRange(m_MaximumLength, m_Items.Count - m_MaximumLength)
            End If
        End Set
    End Property


    <DefaultValue(GetType(String), Nothing)> _
    Public Property CurrentDirectory() As String
        Get
            Return m_CurrentDirectory
        End Get
        Set(ByVal value As String)
            m_CurrentDirectory = value
        End Set
    End Property

    <DefaultValue(GetType(String), Nothing)> _
    Public Property RegistryPath() As String
        Get
            Return m_RegistryPath
        End Get
        Set(ByVal value As String)
            ' Normalizes to one leading backslash and no trailing one, so "Software\App\" becomes
            ' "\Software\App".
            If Not value.StartsWith("\") Then value = "\" & value
            m_RegistryPath = value.TrimEnd("\"c)
        End Set
    End Property

    ''' <summary>
    ''' Gets full registry path
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property MruRegistryPath() As String
        Get
            ' This path is for display. Load and Save strip the leading backslash and open the key
            ' under CurrentUser directly.
            Return "HKEY_CURRENT_USER\" & m_RegistryPath & "\Mru"
        End Get
    End Property


    Public Property MenuItem() As System.Windows.Forms.ToolStripMenuItem
        Get
            Return m_MenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.ToolStripMenuItem)
            m_MenuItem = value
            If Not value Is Nothing Then
                ' The owner item is the one whose DropDownOpening rebuilds the list, so MenuItem
                ' must already sit in a parent menu item when it is assigned. Reassigning
                ' WithEvents moves the handler to the new owner.
                menuItemParent = DirectCast(value.OwnerItem, System.Windows.Forms.ToolStripMenuItem)
            Else
                menuItemParent = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicates that MRU already loaded from registry or inicialized manualy (After "Is")
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Property IsLoaded() As Boolean
        Get
            Return m_IsLoaded
        End Get
        Private Set(ByVal value As Boolean)
            m_IsLoaded = value
        End Set
    End Property

    ''' <summary>
    ''' Provides access to list of stored MRU items 
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Property Items() As Generic.IList(Of String)
        Get
            ' The getter returns the internal list itself, so callers' edits change the manager's
            ' data directly.
            Me.Load()
            Return m_Items
        End Get
        Set(ByVal value As Generic.IList(Of String))
            ' The value must be a List(Of String) for the DirectCast to succeed. Marking the list
            ' loaded keeps a later Load from overwriting it with registry data.
            m_Items = DirectCast(value, List(Of String))
            IsLoaded = True
        End Set
    End Property


    Public Event MostRecentlyUsedClicked As MostRecentlyUsedClickedHandler

    ''' <summary>
    ''' Adds or move file to position to head of MRU list
    ''' </summary>
    Public Sub Add(ByVal file As String)
        Load()
        ' Earlier copies are removed first so the file appears once, at the head. For example,
        ' adding b to [a, b, c] gives [b, a, c].
        Me.Remove(file)
        If String.IsNullOrEmpty(file) Then Throw New ArgumentNullException("file")
        ' When the list is full the oldest entry drops: with MaximumLength 3, adding d to [a, b,
        ' c] gives [d, a, b].
        If m_Items.Count = MaximumLength Then
            m_Items.RemoveAt(MaximumLength - 1)
        End If
        m_Items.Insert(0, file)
    End Sub

    Public Sub Remove(ByVal file As String)
        Load()
        ' List.Remove drops only the first match per call, so the loop repeats until no copies are
        ' left.
        Do While m_Items.Remove(file)

        Loop
    End Sub


    Public Sub Clear()
        Load()
        m_Items.Clear()
    End Sub

    Public Function Load() As Boolean
        ' Once loaded, the registry is not read again. IsLoaded is set only after a successful
        ' read.
        If IsLoaded Then Return True
        ' This check is outside the Try, so a missing path throws instead of returning False.
        If Extensions.Strings.IsNullOrWhitespace(m_RegistryPath) Then Throw New InvalidOperationException("RegistryPath property is not initialized yet")
        Try
            m_Items.Clear()
            ' MruRegistryPath names the root as well, so the key under the root is opened.
            Using regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(m_RegistryPath.TrimStart("\"c) & "\Mru")
            If Not regkey Is Nothing Then
                ' Missing, empty or non-string slots and repeated paths are skipped, so gaps
                ' close up.
                For index As Integer = 0 To MaximumLength - 1
                    Dim itemName As String = ItemPrefix & index.ToString()
                    ' A missing value yields the "" default, and a value of another kind becomes
                    ' Nothing through TryCast.
                    Dim itemValue As String = TryCast(regkey.GetValue(itemName, ""), String)
                    If String.IsNullOrEmpty(itemValue) Then
                        Continue For
                    End If
                    If Not m_Items.Contains(itemValue) Then m_Items.Add(itemValue)
                Next
            End If
            End Using
            ' A missing key counts as a successful load of an empty list.
            IsLoaded = True
            Return True
        Catch ex As Exception
            ' On failure IsLoaded stays False, so the next access tries the registry again.
            Trace.WriteLine("MostRecentlyUsed.Load: " & ex.Message)
            Return False
        End Try
    End Function


    Public Function Save() As Boolean
        ' An unloaded list cannot have changed, so the registry is left as it is.
        If Not IsLoaded Then Return True
        If Extensions.Strings.IsNullOrWhitespace(m_RegistryPath) Then Throw New InvalidOperationException("RegistryPath property is not initialized yet")
        Try
            Using regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(m_RegistryPath.TrimStart("\"c) & "\Mru")
            If Not regkey Is Nothing Then
                With regkey
                    ' OnItem.GetValueNames() variant not used here because 
                    ' in some cases of registry file manual editing value names
                    ' can repeated and this cause error
                    Dim count As Integer = m_Items.Count
                    ' All slots up to MaximumLength are deleted before writing, so a shorter list
                    ' leaves no stale values behind. The False argument means a value that is
                    ' already missing is not an error.
                    For index As Integer = 0 To MaximumLength - 1
                        regkey.DeleteValue(ItemPrefix & index.ToString(), False)
                    Next
                    For index As Integer = 0 To count - 1
                        ' Values are written in list order, so file0 holds the most recent file.
                        regkey.SetValue(ItemPrefix & index.ToString(), m_Items(index))
                    Next
                End With
            End If
            End Using
            Return True
        Catch ex As Exception
            Trace.WriteLine("MostRecentlyUsed.Save: " & ex.Message)
            Return False
        End Try
    End Function


    Private Sub MenuItemParent_OnDropDownOpening(ByVal sender As Object, ByVal args As EventArgs) Handles menuItemParent.DropDownOpening
        If Not Me.IsLoaded Then
            Me.Load()
        End If
        ' The submenu is rebuilt on every opening, so it reflects Add, Remove and Clear calls made
        ' since the last one.
        If Me.MenuItem.HasDropDownItems() Then
            Me.MenuItem.DropDownItems.Clear()
        End If
        If m_Items.Count = 0 Then
            ' An empty list disables MenuItem instead of showing an empty submenu.
            Me.MenuItem.Enabled = False
            Return
        Else
            Me.MenuItem.Enabled = True
        End If
        Dim targ As ToolStripMenuItem = Nothing
        Dim afile As String
        For Each afile In Items
            targ = New ToolStripMenuItem(Me.GetDisplayName(afile))
            ' afile is declared outside the loop, so each handler needs its own copy to report the
            ' path it was built for.
            Dim clickedFile As String = afile
            AddHandler targ.Click, _
                 Sub(s As Object, e As EventArgs) RaiseEvent MostRecentlyUsedClicked(Me, New MostRecentlyUsedEventArgs(clickedFile))
            Me.MenuItem.DropDownItems.Add(targ)
        Next
    End Sub

    Public Function GetDisplayName(ByVal [fullName] As String) As String
        If [fullName] Is Nothing Then Throw New ArgumentNullException("FullName")
        Dim fi As IO.FileInfo = New System.IO.FileInfo([fullName])
        ' Files in CurrentDirectory are shown by name only. For example, with CurrentDirectory
        ' "C:\Docs", the path "C:\Docs\a.txt" is shown as "a.txt", and other paths keep their full
        ' form.
        If fi.DirectoryName = CurrentDirectory Then
            Return CompactPath(fi.Name)
        End If
        Return CompactPath([fullName])
    End Function

    Private Function CompactPath(ByVal path As String) As String
        ' The length limit comes from MaximumDisplayNameLength.
        Return Paths.Compact(path, Me.MaximumDisplayNameLength)
    End Function

    Public Function Format(ByVal formatString As String, ByVal arg As Object, ByVal formatProvider As System.IFormatProvider) As String Implements System.ICustomFormatter.Format
        ' The format string and provider are ignored, and arg's ToString is treated as a path, so
        ' a Nothing arg fails here.
        Return GetDisplayName(arg.ToString())
    End Function

    Public Function GetFormat(ByVal formatType As System.Type) As Object Implements System.IFormatProvider.GetFormat
        ' The same instance is returned for any requested format type.
        Return Me
    End Function

End Class
End Namespace
