#Region " Imports "

Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.ComponentModel
Imports System.Security.Cryptography

Imports FastPaste.UI
Imports Tellenia.Utils
Imports System.Text.RegularExpressions
Imports System.Linq

#End Region

Namespace FastPaste.Model

	''' <summary>
	''' Represents a Savepoint in the FastPaste program.
	''' </summary>
	<Serializable()> _
	Public Class Savepoint
		Implements INotifyPropertyChanged

#Region " Constants "

		' This constant string is the crypto passphrase
		Private Const CRYPTO_VECTOR As String = "IV_PLACEHOLDER16"

		' This constant string is the crypto salt value
		Private Const CRYPTO_SALT As String = "SALT_PLACEHOLDER"

		' Defines the key size for crypto
		Private Const CRYPTO_KEY_SIZE As Integer = 256

#End Region

#Region " Static "

		''' <summary>
		''' Opens a savepoint from a file.
		''' </summary>
		''' <param name="file">The file to open.</param>
		Public Shared Function Open(file As String) As Savepoint
			Return Open(New FileInfo(file))
		End Function

		''' <summary>
		''' Opens a savepoint from a file.
		''' </summary>
		''' <param name="file">The file to open.</param>
		Public Shared Function Open(file As FileInfo) As Savepoint
			' Check if the file exists
			Try
				If Not file.Exists OrElse file.Length = 0 Then Return Nothing
			Catch
				Return Nothing
			End Try

			Dim loadedSavepoint As Savepoint = Nothing
			Try
				Using fs As New FileStream(file.FullName, FileMode.Open)
					Try
						Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New ProjectTypesBinder}
						Dim obj As Object = formatter.Deserialize(fs)

						If TypeOf obj Is IList(Of ClipItem) Then
							' It is the legecy format
							loadedSavepoint = New Savepoint(file)
							loadedSavepoint.Items = DirectCast(obj, IList(Of ClipItem))
							loadedSavepoint.IsLoaded = True
						ElseIf TypeOf obj Is Savepoint Then
							' It is the current format
							loadedSavepoint = DirectCast(obj, Savepoint)
							loadedSavepoint.File = file

							If loadedSavepoint.Data IsNot Nothing Then
								loadedSavepoint.UsesCryptography = True
							End If
						Else
							Return Nothing
						End If
					Catch ex As Exception
						'If the load fails, try to load as an ini style file, Incase of hardware/accedental failure on the binary format
						fs.Close()
						loadedSavepoint = LoadIniStyleOld(file)
					Finally
						fs.Close()
					End Try
				End Using
			Catch ex As Exception
				Trace.TraceWarning("Could not open savepoint")

				MainForm.Instance.ShowStatus("Could not open savepoint", False)
			End Try

			If loadedSavepoint IsNot Nothing Then
				' 12. Additional loading tasks on the loaded instance
				loadedSavepoint.OnPostDeserialize()
			End If
			Return loadedSavepoint
		End Function

		Private Shared Function LoadIniStyleOld(s As FileInfo) As Savepoint
			'1. Backup the file
			Try
				s.CopyTo(s.FullName & ".backup", True)
			Catch ex As Exception
				Trace.Fail("Backup copy failed", ex.Message)
			End Try

			'1. Extract the text value
			Dim values As New Dictionary(Of String, Byte())
			Using br As New BinaryReader(New FileStream(s.FullName, FileMode.Open))
				Try
					' Get the dictionary length
					Dim dicLength As Integer = br.ReadInt32()

					For i As Integer = 1 To dicLength Step 1
						Dim keylength = br.ReadInt16
						Dim keyBuffer As String = br.ReadChars(keylength)

						Dim bufferLength As Integer = br.ReadInt32
						Dim valueBuffer As Byte() = br.ReadBytes(bufferLength)

						values.Add(keyBuffer, valueBuffer)
					Next

				Catch ex As Exception
					Trace.Fail(ex.Message)
				Finally
					' Close the binary reader
					br.Close()
				End Try
			End Using

			Dim sKey As String = "SavePointFile"
			If Not values.ContainsKey(sKey) Then
				Trace.Fail("Not a savepoint file")
				Return Nothing
			End If

			Dim tfile = New FileInfo(System.IO.Path.GetTempFileName)
			Dim buffer As Byte() = values(sKey)
			Dim fs = tfile.OpenWrite
			fs.Write(buffer, 0, buffer.Length)
			fs.Close()

			'3. Load the savepoint from the ini file
			Dim ini As New Ini.IniFile(tfile.FullName)

			Dim ret As New Savepoint(s)
			ret.Items = New List(Of ClipItem)

			Dim sNoItem = "NOITEM"
			Dim NOITEM = sNoItem & vbCrLf
			Dim regNoContent As New Regex("Rtf\d+=" + sNoItem + vbCrLf)

			Try
			For idx As Integer = 1 To 30 Step 1
				Dim section As String = "Entry" & idx

				Dim key As String = section.ToLower & "s"
				Dim type As String = ini.ReadValue(section, "type").ToUpper
				Dim typeObj As String = ini.ReadValue(section, "Object").ToUpper
				Dim nameObj As String = ini.ReadValue(section, "Name")

				Dim clip As New ClipItem
				Dim itemContent As Byte() = values(key)
				Dim noContent As Boolean = False

				If nameObj <> sNoItem Then clip.Name = nameObj
				If NOITEM.Length = itemContent.Length AndAlso _
					System.Text.Encoding.Default.GetString(itemContent) = NOITEM Then

					noContent = True
				End If

				If type = "CONTENT_TEXT" OrElse type = "EMBEDDED_CONTENT" Then
					clip.Type = ClipItem.TypeEnum.Text
					If Not noContent Then
						clip.Content = System.Text.Encoding.Default.GetString(itemContent)
						'11.delete add "rtf" key
						clip.Content = regNoContent.Replace(clip.Content.ToString(), "")
					End If
				ElseIf type = "CONTENT_RTF" Then
					clip.Type = ClipItem.TypeEnum.RtfText
					If Not noContent Then

						clip.Content = System.Text.Encoding.Default.GetString(itemContent)
					End If
				ElseIf type = "CONTENT_IMAGE" Then
					clip.Type = ClipItem.TypeEnum.Image
					If Not noContent Then
						clip.Content = Image.FromStream(New MemoryStream(itemContent))
					End If
				End If


				ret.Items.Add(clip)
			Next
			Finally
			'5. discard the temp file
			tfile.Delete()
			End Try

			'6. return the result
			ret.Version = SavePointVerisons.FastPaste_2
			ret.IsLoaded = True

			Return ret
		End Function

#End Region

#Region " Properties "

		''' <summary>
		''' The file name of this savepoint.
		''' </summary>
		<XmlIgnore()>
		Public ReadOnly Property Name As String
			Get
				If File Is Nothing Then Return "New Project"
				Return File.Name
			End Get
		End Property

		''' <summary>
		''' Indicates whether this savepoint is dirty (has changes that needs saving).
		''' </summary>
		<XmlIgnore()>
		Public Property IsDirty As Boolean
			Get
				Return _IsDirty
			End Get
			Set(value As Boolean)
				If _IsDirty = value Then Exit Property

				_IsDirty = value

				' Invoke the property changed event
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsDirty"))
			End Set
		End Property
		<NonSerialized, XmlIgnore()>
		Private _IsDirty As Boolean = False

		''' <summary>
		''' Contains the clip items. Must not be used if encryption is on.
		''' </summary>
		<XmlElement("Items")>
		Public Property Items As IList(Of ClipItem)
			Get
				If _data IsNot Nothing Then
					Throw New InvalidOperationException("This savepoint is encrypted. It must be decrypted first.")
				End If

				If _items Is Nothing Then _items = New List(Of ClipItem)

				Return _items
			End Get

			Set(value As IList(Of ClipItem))
				If value IsNot Nothing Then
					' Value is set. Must reset the data
					_data = Nothing
				End If

				_items = value
			End Set
		End Property
		Private _items As IList(Of ClipItem) = Nothing

		''' <summary>
		''' Contains the encrypted data. Must not be used if encryption is off.
		''' </summary>
		<XmlElement("Data")>
		Public Property Data As Byte()
			Get
				Return _data
			End Get
			Set(value As Byte())
				If value IsNot Nothing Then
					' Value is set. Must reset the items
					_items = Nothing
				End If

				_data = value
			End Set
		End Property
		Private _data As Byte() = Nothing

		''' <summary>
		''' Contains the version of the savepoint.
		''' </summary>
		<XmlElement("Version")>
		Public Property Version As SavePointVerisons = SavePointVerisons.FastPaste_3

		''' <summary>
		''' Represents the file from which this instance loaded. May be nothing for new savepoints.
		''' </summary>
		<XmlIgnore()>
		Public Property File As FileInfo
			Get
				Return _File
			End Get
			Set(value As FileInfo)
				_File = value
			End Set
		End Property
		<NonSerialized()>
		Private _File As FileInfo = Nothing

		''' <summary>
		''' Indicates whether this instance was totally loaded or not.
		''' </summary>
		<XmlIgnore()>
		Public Property IsLoaded As Boolean
			Get
				Return _IsLoaded
			End Get
			Set(value As Boolean)
				_IsLoaded = value
			End Set
		End Property
		<NonSerialized()>
		Private _IsLoaded As Boolean = False

		''' <summary>
		''' Indicates or contains instruction whether crypto is used for this savepoint.
		''' </summary>
		<XmlIgnore()>
		Public Property UsesCryptography As Boolean
			Get
				Return _UsecCryptography
			End Get
			Set(value As Boolean)
				_UsecCryptography = value
				If Not value Then Password = Nothing
			End Set
		End Property
		<NonSerialized()>
		Private _UsecCryptography As Boolean = False

		''' <summary>
		''' Indicates whether this instance is encrypted.
		''' </summary>
		<XmlIgnore()>
		Public ReadOnly Property IsEncrypted As Boolean
			Get
				' If there are no items, return false and exit the function
				If Data Is Nothing OrElse Not UsesCryptography Then Return False
				Return True
			End Get
		End Property

		''' <summary>
		''' Indicates whether this instance is decrypted.
		''' </summary>
		<XmlIgnore()>
		Public ReadOnly Property IsDecrypted As Boolean
			Get
				If IsEncrypted OrElse Not UsesCryptography Then Return False
				Return True
			End Get
		End Property

		''' <summary>
		''' Contains the password for this savepoint.
		''' </summary>
		<XmlIgnore()>
		Public Property Password As String
			Get
				Return pwd
			End Get
			Set(value As String)
				If String.IsNullOrEmpty(value) Then
					pwd = Nothing
				Else
					pwd = value
				End If
			End Set
		End Property
		<NonSerialized()>
		Private pwd As String = Nothing

#End Region

#Region " Events "

		''' <summary>
		''' This event is raised when a property of this item is changed.
		''' </summary>
		<NonSerialized()>
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
			Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

#End Region

#Region " Constructors "

		''' <summary>
		''' Creates a new instance of the Savepoint class.
		''' </summary>
		Public Sub New()
			Items = New List(Of ClipItem)
		End Sub

		''' <summary>
		''' Creates a new instance of the Savepoint class.
		''' </summary>
		Public Sub New(file As String)
			Me.New()
			Me.File = New FileInfo(file)
		End Sub

		''' <summary>
		''' Creates a new instance of the Savepoint class.
		''' </summary>
		Public Sub New(file As FileInfo)
			Me.New()
			Me.File = file
		End Sub

#End Region

#Region " Methods "

		''' <summary>
		''' Access a clip item by using the index number.
		''' </summary>
		Default Public Property Item(index As Integer) As ClipItem
			Get
				If HasItem(index) Then
					Return Items(index)
				Else
					Return Nothing
				End If
			End Get
			Set(value As ClipItem)
				If value IsNot Nothing Then
					value.Sequence = index + 1
				End If

				If index = Items.Count Then
					' Insert new item
					Items.Add(value)
					value.Sequence = index + 1
				ElseIf index < Items.Count Then
					' Replace old item
					Items(index) = value
				Else
					Throw New NotSupportedException("Index #" & index & " is outside scope for adding items. Use the Add method instead.")
				End If
			End Set
		End Property

		''' <summary>
		''' Checks if an item is available at the given index.
		''' </summary>
		Public Function HasItem(index As Integer) As Boolean
			Return Items.Count > index
		End Function

		''' <summary>
		''' Switches the given items index.
		''' </summary>
		Public Sub SwitchItems(former As ClipItem, latter As ClipItem)
			Dim oindex As Integer = Items.IndexOf(former)
			Dim tindex As Integer = Items.IndexOf(latter)

			If oindex <= -1 OrElse tindex <= -1 Then Trace.TraceWarning("Could not find one or more items.") : Exit Sub

			Me.Item(tindex) = former
			Me.Item(oindex) = latter
		End Sub

		''' <summary>
		''' Returns a list of items which are assigned to the given shortcut.
		''' </summary>
		''' <param name="shortcut">Thep shortcut which is searched.</param>
		Public Function GetItemsByShortcut(shortcut As KeyInfo) As IList(Of ClipItem)
			Dim result As New List(Of ClipItem)
			For Each itm As ClipItem In Items
				If ClipItemShortcuts.GetShortcut(itm) = shortcut Then
					result.Add(itm)
				End If
			Next

			Return result
		End Function

		''' <summary>
		''' Saves the current savepoint into a file.
		''' </summary>
		''' <param name="file">The file to save. If null, the val of File is taken instead.</param>
		Public Function Save(Optional file As FileInfo = Nothing) As Boolean
			' Check if File is valid
			If file Is Nothing Then file = Me.File
			If file Is Nothing Then
				Throw New InvalidOperationException("Savepoint file is nothing. Provide a path.")
			End If

			' Save some properties
			Dim oldVersion As SavePointVerisons = Version
			Version = SavePointVerisons.FastPaste_3
			' Encrypt to save the savepoint
			Dim encrypted As Boolean = False
			' Read from the field: the Items getter throws while the project is still encrypted.
			Dim plainItems As IList(Of ClipItem) = _items
			If UsesCryptography And IsDecrypted Then
				Encrypt()
				encrypted = True
			End If

			Dim ok As Boolean
			Dim dir As DirectoryInfo = file.Directory
			Dim fs As FileStream = Nothing

			' Just in case
			Try
				If Not dir.Exists Then
					dir.Create()
				End If
			Catch ex As Exception
				Trace.Fail("Could not create app folder: " & dir.FullName, ex.ToString)
				Version = oldVersion
				Return False
			End Try

			' Try to save the savepoint
			Try
				' Start serialization into the streamer
				fs = New FileStream(file.FullName, FileMode.Create)

				Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
				bf.Serialize(fs, Me)

				' Return the save result
				ok = True
			Catch ex As Exception
				Trace.Fail("Could not save savepoint file: " & file.FullName, ex.ToString)
				Version = oldVersion
				ok = False
			Finally
				If encrypted Then Me.Items = plainItems
				' Dispose of the stream
				If fs IsNot Nothing Then fs.Close()
			End Try

			Return ok
		End Function

		''' <summary>
		''' Encrypts the items of this instance using a passphrase.
		''' </summary>
		''' <param name="password">The optional password to use.</param>
		Public Sub Encrypt(Optional password As String = Nothing)
			If IsEncrypted Then Throw New InvalidOperationException("The instance is already encrypted.")

			' Detect a password if it is not passed
			If password Is Nothing Then password = Me.Password
			If String.IsNullOrEmpty(password) Then
				' If the password is not passed, set it to empty
				password = ""
			End If

			' Get the encryptor service provider

			Dim saltvalue As String = CRYPTO_SALT
			Dim passphrase As String = CRYPTO_VECTOR
			Dim keysize As Integer = CRYPTO_KEY_SIZE
			' Generate the Key and Initialization Vector
			Dim initVectorBytes As Byte() = Encoding.UTF8.GetBytes(passphrase)
			Dim saltValueBytes As Byte() = Encoding.UTF8.GetBytes(saltvalue)
			Dim key As New Rfc2898DeriveBytes(password, saltValueBytes)
			Dim keyBytes As Byte() = key.GetBytes(keysize \ 8)
			Dim symmetricKey As New RijndaelManaged()
			symmetricKey.Mode = CipherMode.CBC
			Dim encryptor As ICryptoTransform = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)
			Dim ms As New MemoryStream()
			Dim cs As New CryptoStream(ms, encryptor, CryptoStreamMode.Write)
			Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
			bf.Serialize(cs, Me.Items)
			cs.FlushFinalBlock()

			' All of the data we have encrypted are stored in a byte array
			Me.Data = ms.ToArray()
			Me.Password = password

			' Clean up the stream
			ms.Close()
			cs.Close()
		End Sub

		''' <summary>
		''' Decrypts the items of this instance using a passphrase.
		''' </summary>
		''' <param name="password">The optional password to use.</param>
		Public Function Decrypt(Optional password As String = Nothing) As Boolean
			If IsDecrypted Then Throw New InvalidOperationException("The instance is already decrypted.")

			' Detect a password if it is not passed
			If password Is Nothing Then password = Me.Password
			If String.IsNullOrEmpty(password) Then
				' If the password is not passed, set it to empty
				password = ""
			End If

			' Get the crypto paramets
			Dim saltValue As String = CRYPTO_SALT
			Dim passphrase As String = CRYPTO_VECTOR
			Dim keysize As Integer = CRYPTO_KEY_SIZE
			Dim initVectorBytes As Byte() = Encoding.ASCII.GetBytes(passphrase)
			Dim saltValueBytes As Byte() = Encoding.ASCII.GetBytes(saltValue)

			Dim key As New Rfc2898DeriveBytes(password, saltValueBytes)
			Dim keyBytes As Byte() = key.GetBytes(keysize \ 8)

			Dim symmetricKey As New RijndaelManaged()
			symmetricKey.Mode = CipherMode.CBC
			' Get decryptor
			Dim decryptor As ICryptoTransform
			decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

			Dim ms As New MemoryStream(Data)
			Dim cs As New CryptoStream(ms, decryptor, CryptoStreamMode.Read)

			Dim success As Boolean = False
			Dim bResult = Nothing
			Try
				Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New ProjectTypesBinder}
				bResult = bf.Deserialize(cs)

				If TypeOf (bResult) Is IList(Of ClipItem) Then
					Me.Password = password
					Items = DirectCast(bResult, IList(Of ClipItem))
					success = True

					OnDecrypted()
				End If
			Catch ex As Exception
				success = False
			Finally
				' Clean up the stream
				Try
					ms.Close()
					cs.Close()
				Catch ex As Exception
				End Try
			End Try

			Return success
		End Function

		Private Sub OnPostDeserialize()
			If Not UsesCryptography OrElse IsDecrypted Then
				SetItemsSequence()
			End If
		End Sub

		Private Sub OnDecrypted()
			SetItemsSequence()
		End Sub

		Private Sub SetItemsSequence()
			' Set the item sequences
			Dim seq As Integer = 1
			For Each itm As ClipItem In Items
				itm.Sequence = seq
				seq += 1
			Next
		End Sub

		Public Shared Function GetDefaultProjectPath() As String
			If String.IsNullOrEmpty(Settings.QuickLoad_DefaultProject) Then
				Dim projectPath As String = modFiles.SafeGetFolderPath(Environment.SpecialFolder.MyDocuments)

				Return Path.Combine(Path.Combine(projectPath, "FastPaste"), "Default.fastpaste")
			Else
				Return Settings.QuickLoad_DefaultProject
			End If
		End Function

		Public Shared Function IsDefaultProject(project As Savepoint) As Boolean
			If Not String.IsNullOrEmpty(Settings.QuickLoad_DefaultProject) Then
				Return False
			End If

			Dim dfpath As String = GetDefaultProjectPath()
			Return dfpath = project.File.FullName
		End Function

#End Region

		''' <summary>
		''' Lets a project file create only the types a project holds, so a file cannot make the
		''' formatter build any other type.
		''' </summary>
		Private Class ProjectTypesBinder
			Inherits System.Runtime.Serialization.SerializationBinder

			Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
				Dim t As Type = Type.GetType(typeName & ", " & assemblyName, False)
				If {GetType(Savepoint), GetType(SavePointVerisons), GetType(ClipItem), GetType(ClipItem.TypeEnum), GetType(List(Of ClipItem)), GetType(Bitmap)}.Contains(t) Then Return t
				Throw New System.Runtime.Serialization.SerializationException("Not a project type: " & typeName)
			End Function
		End Class

	End Class

End Namespace
