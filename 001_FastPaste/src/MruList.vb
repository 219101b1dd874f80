Imports Microsoft.Win32
Imports System.IO
Imports System.ComponentModel

''' <summary>
''' Handles MruList.ItemSelected: target names the file of the clicked entry.
''' </summary>
Friend Delegate Sub ItemSelectedHandler(ByVal sender As Object, ByVal target As FileTarget)

''' <summary>
''' Implements a most recently used list.<br/>
''' Applications use MRU lists to provide quick access to documents and files recently opened by the user.<br/>
''' Specify the <see cref="MaximumLength"/> property for the number of items in the list,
''' - and connect the <see cref="MenuItem"/> property to a <see cref="ToolStripMenuItem" /> on the form.<br/>
''' Use the <see cref="Add" /> and <see cref="Remove" /> methods to maintain the list, and handle the <see cref="ItemSelected" /> event to open the item that was clicked.<br/>
''' Specify the <see cref="RegistryPath" /> so the list gets saved between sessions of your application.
''' Call the <see cref="Load" /> method to retrieve the MRU list when your application launches and call the <see cref="Save" /> method when it closes.
''' </summary>
Friend Class MruList
    Inherits System.ComponentModel.Component
    Implements System.IFormatProvider, System.ICustomFormatter
    Private Const _keyPrefix As String = "file"
    Private _maximumDisplayNameLength As Integer = 40
    Private _maximumLength As Integer = 10
    Private m_CurrentDirectory As String = Nothing
    Private _registryPath As String = Nothing
    Private _menuItem As ToolStripMenuItem = Nothing
    Private m_mruLoaded As Boolean = False
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Gets or sets the maximum length of a displayed name
    ''' </summary>
    <System.ComponentModel.DefaultValue(40)>
    Public Property MaximumDisplayNameLength() As Integer
        Get
            Return _maximumDisplayNameLength
        End Get

        Set(value As Integer)
            _maximumDisplayNameLength = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the maximum number of items allowed on the list
    ''' </summary>
    <System.ComponentModel.DefaultValue(10)>
    Public Property MaximumLength() As Integer
        Get
            Return _maximumLength
        End Get

        Set(value As Integer)
            ' Kept at one or more so that Add's RemoveAt(MaximumLength - 1) always points at a
            ' real index.
            If value < 1 Then
                value = 1
            End If

            _maximumLength = value


            If m_Items.Count <= _maximumLength Then
                Return
            End If

            ' Shrinking keeps the newest entries. With 10 items and a new maximum of 6,
            ' RemoveRange(6, 4) drops indexes 6 to 9.
            m_Items.RemoveRange(_maximumLength, m_Items.Count - _maximumLength)
        End Set
    End Property

    ''' <summary>
    ''' If set, file names in this directory are displayed without their directory.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(String), Nothing)>
    Public Property CurrentDirectory() As String
        Get
            Return m_CurrentDirectory
        End Get

        Set(value As String)
            m_CurrentDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or set the registry path where the MRU list is cached
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(String), Nothing)>
    Public Property RegistryPath() As String
        Get
            Return _registryPath
        End Get

        Set(value As String)
            If Not value.StartsWith(StringTable.LookupString(11157)) Then
                value = StringTable.LookupString(11157) & value
            End If

            _registryPath = value.TrimEnd("\"c)
        End Set
    End Property
    ''' <summary>
    ''' Gets the key where the MRU list is stored in the registry
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),
     Browsable(False)>
    Public ReadOnly Property MruRegistryPath() As String
        Get
            Return StringTable.LookupString(57034) & _registryPath & StringTable.LookupString(57027)
        End Get
    End Property
    ''' <summary>
    ''' Get or sets the <see cref="ToolStripMenuItem" /> that displays the most recently used list
    ''' </summary>
    Public Property MenuItem() As ToolStripMenuItem
        Get
            Return _menuItem
        End Get

        Set(value As ToolStripMenuItem)
            _menuItem = value

            If value Is Nothing Then
                menuItemParent = Nothing
                Return
            End If

            ' The parent's DropDownOpening event rebuilds this item's submenu. DirectCast throws
            ' if the owner is not a ToolStripMenuItem, and the result is Nothing when there is no
            ' owner yet.
            menuItemParent = DirectCast(value.OwnerItem, ToolStripMenuItem)
        End Set
    End Property
    ''' <summary>
    ''' Get or set the status of whether of the MRU list has been loaded
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)>
    Public Property IsLoaded() As Boolean
        Get
            Return m_mruLoaded
        End Get

        Private Set(value As Boolean)
            m_mruLoaded = value
        End Set
    End Property

    ''' <summary>
    ''' Get or set the collection of paths that represent the files listed in the MRU
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)>
    Public Property Items() As IList(Of String)
        Get
            ' Reading the list loads it lazily, so this can hit the registry or throw when no
            ' registry path is set.
            Load()
            Return m_Items
        End Get

        Set(value As IList(Of String))
            ' Marking the list as loaded stops a later Load from replacing the assigned list with
            ' the registry contents.
            m_Items = value.Take(MaximumLength).ToList()
            IsLoaded = True
        End Set
    End Property
    Private m_Items As New List(Of String)

    ''' <summary>
    ''' Keep a reference to the parent menu item so the child items can be rebuilt when its drop-down opens
    ''' </summary>
    Private WithEvents menuItemParent As ToolStripMenuItem

    ''' <summary>
    ''' Event fires when any item on the MRU list is clicked
    ''' </summary>
    Public Event ItemSelected As ItemSelectedHandler

    ''' <summary>
    ''' Adds a new path to the MRU list
    ''' </summary>
    Public Overloads Sub Add(path As String)
        Load()

        ' Removing the path first makes it move to the front instead of appearing twice. It also
        ' frees a slot, so the trim below only runs when the path is new. With a full list of 10
        ' that already holds the path, the count drops to 9 and nothing else is dropped.
        Remove(path)

        If String.IsNullOrEmpty(path) Then
            Throw New ArgumentNullException(StringTable.LookupString(57048))
        End If

        ' Drops the oldest entry at the tail so the list holds MaximumLength items after the
        ' insert at the front.
        If m_Items.Count = MaximumLength Then
            m_Items.RemoveAt(MaximumLength - 1)
        End If

        m_Items.Insert(0, path)
    End Sub
    ''' <summary>
    ''' Remove a path from the collection
    ''' </summary>
    Public Overloads Sub Remove(path As String)
        Load()
        ' List.Remove drops only the first match, so this repeats until every copy of the path is
        ' gone.
        Do While m_Items.Remove(path)
        Loop
    End Sub
    ''' <summary>
    ''' Clear the MRU list
    ''' </summary>
    Public Sub Clear()
        Load()
        m_Items.Clear()
    End Sub
    ''' <summary>
    ''' Load the MRU list from the registry
    ''' </summary>
    ''' <returns>If return true, then no error occurs</returns>
    Public Function Load() As Boolean
        ' The registry is read only once. Later calls return True without reading it again.
        If IsLoaded Then
            Return True
        End If

        If RegistryGuard.IsNullOrEmpty(MruRegistryPath) Then
            Throw New InvalidOperationException(StringTable.LookupString(57053))
        End If

        Try

            m_Items.Clear()

            Using rkey As RegistryKey = Registry.CurrentUser.OpenSubKey(MruRegistryPath)
            If rkey IsNot Nothing Then
                ' Only value names with indexes 0 to MaximumLength - 1 are read. Empty or missing
                ' values and repeated paths are skipped, so gaps close up.
                For inx As Integer = 0 To MaximumLength - 1
                    Dim key As String = StringTable.LookupString(57048) & inx.ToString()

                    ' A missing or non-string value gives an empty string or Nothing and is
                    ' skipped below.
                    Dim value As String = TryCast((rkey.GetValue(key, "")), String)

                    If Not String.IsNullOrEmpty(value) Then
                        If Not m_Items.Contains(value) Then
                            m_Items.Add(value)
                        End If
                    End If
                Next
            End If
            End Using

            IsLoaded = True

            Return True
        Catch ex As System.Exception
            Trace.WriteLine(StringTable.LookupString(57086) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Save the MRU list into the registry
    ''' </summary>
    ''' <returns>If return true, then no error occurs</returns>
    Public Function Save() As Boolean
        ' A list that was never loaded is not written, so the stored list is left untouched.
        If Not IsLoaded Then
            Return True
        End If

        If RegistryGuard.IsNullOrEmpty(MruRegistryPath) Then
            Throw New InvalidOperationException(StringTable.LookupString(57053))
        End If

        Try
            Using rkey As RegistryKey = Registry.CurrentUser.CreateSubKey(MruRegistryPath)

            If rkey IsNot Nothing Then
                Dim inx As Integer

                ' This clears everything in case the user has manually manipulated the registry
                Dim userCount As Integer = m_Items.Count

                ' Every index up to MaximumLength is cleared first, so entries beyond the current
                ' count vanish. False suppresses the error for names that do not exist.
                For inx = 0 To MaximumLength - 1
                    rkey.DeleteValue(StringTable.LookupString(57048) & inx.ToString(), False)
                Next

                ' Values are written in list order, so index 0 holds the newest path.
                For inx = 0 To userCount - 1
                    rkey.SetValue(StringTable.LookupString(57048) & inx.ToString(), m_Items(inx))
                Next
            End If
            End Using

            Return True
        Catch ex As System.Exception
            Trace.WriteLine(StringTable.LookupString(57007) & ex.Message)
            Return False
        End Try
    End Function
    Private Sub OnMenuItemDropDown(sender As Object, e As System.EventArgs) Handles menuItemParent.DropDownOpening
        If Not IsLoaded Then
            Load()
        End If

        If MenuItem.HasDropDownItems Then
            ' The submenu is rebuilt each time it opens, so it always shows the current list.
            MenuItem.DropDownItems.Clear()
        End If


        If m_Items.Count = 0 Then
            MenuItem.Enabled = False
            Return
        End If

        MenuItem.Enabled = True

        Dim newMenuItem As ToolStripMenuItem = Nothing

        For Each path As String In m_Items
            ' A per-entry copy so each Click handler raises ItemSelected with its own path.
            Dim closurePath As String = path
            newMenuItem = New ToolStripMenuItem(GetDisplayName(closurePath))
            AddHandler newMenuItem.Click, Sub(s, args) RaiseEvent ItemSelected(Me, New FileTarget(closurePath))
            MenuItem.DropDownItems.Add(newMenuItem)
        Next
    End Sub

    ''' <summary>
    ''' Turns a path into a display name.
    ''' </summary>
    Public Function GetDisplayName(ByVal path As String) As String
        If path Is Nothing Then
            Throw New System.ArgumentNullException(StringTable.LookupString(56911))
        End If

        Dim inf As New FileInfo(path)
        Dim result As String
        ' Exact string comparison. Files directly in CurrentDirectory show only their file name.
        If inf.DirectoryName = CurrentDirectory Then
            result = FormatPath(inf.Name)
        Else
            result = FormatPath(path)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Fit the display name of the path into the provided maximum length.
    ''' </summary>
    Private Function FormatPath(ByVal path As String) As String
        Return PathShortener.Shorten(path, MaximumDisplayNameLength)
    End Function

    Public Function Format(ByVal formatString As String, ByVal arg As Object, ByVal formatProvider As System.IFormatProvider) As String Implements System.ICustomFormatter.Format
        ' Lets String.Format with this object as provider render paths as display names.
        Return GetDisplayName(arg.ToString())
    End Function

    Public Function GetFormat(ByVal formatType As Type) As Object Implements System.IFormatProvider.GetFormat
        ' The same object serves every requested format type.
        Return Me
    End Function
End Class
