Imports System.Configuration
Imports System.Xml

Namespace FastPaste.Configuration
Public Class PortableSettingsProvider
    Inherits SettingsProvider

    Private Const _SC_APP_NAME As String = "Settings"

    Private _xml As XmlDocument = Nothing

    'Initialize
    Public Overrides Sub Initialize(ByVal name As String, ByVal collection As Specialized.NameValueCollection)
        ' The computed ApplicationName is passed on instead of the name argument.
        MyBase.Initialize(ApplicationName, collection)
    End Sub

    'The optional application name
    Public Overrides Property ApplicationName() As String
        Get
            ' The executable name is used only when ProductName is blank.
            If Application.ProductName.Trim().Length > 0 Then
                Return Application.ProductName
            Else
                Dim inf As IO.FileInfo = New IO.FileInfo(Application.ExecutablePath)
                ' For "App.exe" this returns "App".
                Return inf.Name.Substring(0, inf.Name.Length - inf.Extension.Length)
            End If
        End Get
        Set(ByVal value As String)
        End Set
    End Property


    'The folder in which the settings file is saved
    Private _settingsDirectory As String = Nothing
    Public Overridable Property SettingsDirectory() As String
        Get
            ' The default is used until a value is assigned. Assigning Nothing returns to the
            ' default.
            If _settingsDirectory Is Nothing Then
                _settingsDirectory = Me.DefaultSettingsDirectory
            End If
            Return _settingsDirectory
        End Get
        Set(ByVal value As String)
            _settingsDirectory = value
        End Set
    End Property

    'The filename to use for the settings file
    Private _settingsFilename As String = Nothing
    Public Overridable Property SettingsFilename() As String
        Get
            If _settingsFilename Is Nothing Then
                _settingsFilename = Me.DefaultSettingsFilename
            End If
            Return _settingsFilename
        End Get
        Set(ByVal value As String)
            _settingsFilename = value
        End Set
    End Property

    Private ReadOnly Property SettingsPath() As String
        Get
            Return System.IO.Path.Combine(SettingsDirectory, SettingsFilename)
        End Get
    End Property

    'The default settings directory (current location of application exe)
    Public ReadOnly Property DefaultSettingsDirectory() As String
        Get
            Return My.Paths.ApplicationDirectory
        End Get
    End Property

    'The default settings filename (same as application exe filename)
    Public ReadOnly Property DefaultSettingsFilename() As String
        Get
            Return Me.ApplicationName & ".config"
        End Get
    End Property

    'SetPropertyValues
    Public Overrides Sub SetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal propvals As System.Configuration.SettingsPropertyValueCollection)
        'Iterate through the settings to be stored
        '(Note that we ignore the SettingsAllowAnonymous attribute just for simplicity.)
        For Each setting As SettingsPropertyValue In propvals
            ' All values go into the document first, so the file is written only once per save.
            SetValue(setting)
        Next

        ' A failed save is ignored. The values stay in the cached document and are written by the
        ' next successful save.
        Try
            'Get a filestream to write to
            Dim sw As New System.IO.FileInfo(SettingsPath)
            ' FileMode.Create truncates any existing file, so the whole document is rewritten on
            ' each save.
            Using gzs As New System.IO.Compression.GZipStream(sw.Open(System.IO.FileMode.Create), System.IO.Compression.CompressionMode.Compress, False)

            'Save the xml file
            SettingsXmlDocument.Save(gzs)
            End Using
        Catch ex As Exception
            'Ignore if cant save, device been ejected
        End Try
    End Sub

    Private ReadOnly Property SettingsXmlDocument() As XmlDocument
        Get
            If _xml Is Nothing Then

                'Create new document
                _xml = New XmlDocument()
                ' Without a resolver, loading does not fetch external resources that the file
                ' refers to.
                _xml.XmlResolver = Nothing

                Try
                    'Load the XML
                    Dim sr As New IO.FileInfo(SettingsPath)
                    ' The file is loaded once and cached. If it is missing, not gzip data or not
                    ' valid XML, an empty document with a root node is built instead, and the next
                    ' save overwrites the file.
                    Using gzs As New System.IO.Compression.GZipStream(sr.Open(System.IO.FileMode.Open), System.IO.Compression.CompressionMode.Decompress, False)
                    _xml.Load(gzs)
                    End Using
                Catch ex As Exception
                    'Create new document
                    Dim dec As XmlDeclaration = _xml.CreateXmlDeclaration("1.0", "utf-8", String.Empty)
                    _xml.AppendChild(dec)
                    Dim nodeRoot As XmlNode = _xml.CreateNode(XmlNodeType.Element, _SC_APP_NAME, "")
                    _xml.AppendChild(nodeRoot)
                End Try
            End If
            Return _xml
        End Get
    End Property

    Private Function GetValue(ByVal setting As SettingsProperty) As String
        Dim result As String = String.Empty

        Try
            Dim xpath As String = Nothing

            ' The paths built here must match the ones SetValue builds: Settings/global/Name,
            ' Settings/Name, or Settings/<machine>/Name.
            If IsGlobal(setting) Then
                'If global then the value is stored as a node under "root/global"
                xpath = _SC_APP_NAME & "/global/" & setting.Name
            Else
                If IsRoaming(setting) Then
                    'If roaming then the value is stored as a node under the "root"
                    xpath = _SC_APP_NAME & "/" & setting.Name
                Else
                    'Otherwise the value is stored as a node under "root/[machine name]"
                    Dim node As String = SanitizeNodeName(My.Computer.Name)
                    xpath = _SC_APP_NAME & "/" & node & "/" & setting.Name
                End If
            End If

            'Select the XmlNode
            Dim nod As XmlNode = SettingsXmlDocument.SelectSingleNode(xpath)

            'Get value of node
            result = nod.InnerText
        Catch
            ' A missing node makes nod Nothing, so reading InnerText throws and lands here. A
            ' setting that was never stored then falls back to its default, or "" if there is
            ' none.
            If Not (setting.DefaultValue Is Nothing) Then
                result = setting.DefaultValue.ToString
            Else
                result = String.Empty
            End If
        End Try

        Return result
    End Function

    Public Overrides Function GetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal props As System.Configuration.SettingsPropertyCollection) As System.Configuration.SettingsPropertyValueCollection

        'Create new collection of values
        Dim values As New SettingsPropertyValueCollection()

        'Iterate through the settings to be retrieved
        For Each setting As SettingsProperty In props
            ' IsDirty is False, so a value read here counts as changed only after it is modified.
            Dim value As New SettingsPropertyValue(setting) With {
                .IsDirty = False,
                .SerializedValue = GetValue(setting)
            }
            values.Add(value)
        Next

        Return values
    End Function

    Private Function SanitizeNodeName(ByVal nod As String) As String

        If String.IsNullOrEmpty(nod.Trim()) Then
            Return Nothing
        End If

        Dim invalidChars As New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9_.-]")
        Dim validStart As New System.Text.RegularExpressions.Regex("^[a-zA-Z_].*")

        ' Characters that are not allowed in an element name are removed. For example, "PC 01!"
        ' becomes "PC01".
        nod = invalidChars.Replace(nod, "")
        Dim len As Integer = nod.Length
        Dim i As Integer = 0
        ' A "_" is added only when the name is non-empty and does not start with a letter or
        ' underscore. For example, "42-PC" becomes "_42-PC".
        If i < len AndAlso validStart.Match(nod).Success = False Then
            nod = "_" & nod
        End If

        ' If every character was removed, "_" is used so the node name is never empty.
        If String.IsNullOrEmpty(nod) Then
            Return "_"
        End If

        Return nod
    End Function

    Private Sub SetValue(ByVal setting As SettingsPropertyValue)
        Dim root As XmlElement = SettingsXmlDocument.DocumentElement
        Dim parentNode As XmlNode = root

        'Fix path
        Dim path As String = Nothing
        If IsGlobal(setting.Property) Then
            'globals are kept under /configuration[appName]/global/
            path = "global"
        Else
            If IsRoaming(setting.Property) Then
                path = "" 'Settings are direct child nodes of root
            Else
                'machine specific settings are kept under configuration[appName]/[machine name]/
                Dim node As String = SanitizeNodeName(My.Computer.Name)
                path = "" & node
            End If
        End If

        'Create nodes if they dont exist
        ' A roaming setting has no segment and goes straight under the root.
        For Each segment As String In path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            ' Each path segment is an XPath relative to the current parent, so existing nodes are
            ' reused instead of duplicated.
            Dim childNode As XmlNode = parentNode.SelectSingleNode(segment)

            If childNode Is Nothing Then
                childNode = SettingsXmlDocument.CreateElement(segment)
                parentNode.AppendChild(childNode)
            End If
            parentNode = childNode
        Next

        'Find or create the setting node
        Dim settingTargetNode As XmlNode = parentNode.SelectSingleNode(setting.Name)

        If settingTargetNode Is Nothing Then
            settingTargetNode = SettingsXmlDocument.CreateElement(setting.Name)
            parentNode.AppendChild(settingTargetNode)
        End If

        'Store the value
        settingTargetNode.InnerText = If(setting.SerializedValue Is Nothing, String.Empty, setting.SerializedValue.ToString())
    End Sub

    Private Function IsRoaming(ByVal setting As System.Configuration.SettingsProperty) As Boolean
        For Each attribute As Collections.DictionaryEntry In setting.Attributes
            Dim att As Attribute = CType(attribute.Value, Attribute)
            ' Any SettingsManageabilityAttribute counts as roaming, whatever its value.
            If TypeOf att Is System.Configuration.SettingsManageabilityAttribute Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function IsGlobal(ByVal setting As System.Configuration.SettingsProperty) As Boolean
        For Each attribute As Collections.DictionaryEntry In setting.Attributes
            Dim att As Attribute = CType(attribute.Value, Attribute)
            If TypeOf att Is System.Configuration.ApplicationScopedSettingAttribute Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
End Namespace
