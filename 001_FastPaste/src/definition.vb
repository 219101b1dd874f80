''' <summary>
''' These shared fields start as Nothing, so indexing one before it is assigned throws
''' NullReferenceException.
''' </summary>
Friend Class LookupTables
    ''' <summary>
    ''' Once a dictionary is set, reading a missing key with its indexer throws
    ''' KeyNotFoundException, and TryGetValue avoids that.
    ''' </summary>
    Friend Shared ItemCounts As Dictionary(Of String, Integer)
    Friend Shared TagCounts As Dictionary(Of String, Integer)
    Friend Shared WordCounts As Dictionary(Of String, Integer)
    Friend Shared KeyCounts As Dictionary(Of String, Integer)
End Class

''' <summary>
''' Because IntPair is a Structure, it is copied on assignment and when passed ByVal, so setting
''' First on a copy leaves the original unchanged.
''' </summary>
Friend Structure IntPair
    Public First As Integer
    Public Second As Integer
End Structure

Friend Delegate Sub VoidCallback()

Friend Delegate Function ResultProvider(Of TResult)() As TResult

Friend Delegate Sub PairCallback(Of T1, T2)(ByVal first As T1, ByVal second As T2)

Namespace Tellenia.Forms.Controls
<System.Serializable()>  _
Public Enum ButtonStyle
    ImageAndText = 0
    Image = 1
    Text = 2
End Enum
End Namespace

Namespace Tellenia.Interop
<System.Serializable()>  _
Public Enum DockStyle
    ''' <summary>
    ''' The implicit values run from Left as 0 to Float as 4, and this type is separate from
    ''' System.Windows.Forms.DockStyle despite sharing its name.
    ''' </summary>
    Left
    Top
    Right
    Bottom
    Float
End Enum
End Namespace

Namespace FastPaste
Public Delegate Sub SettingsChangedEventHandler(ByVal sender As Object, ByVal e As SettingsChangedEventArgs)
''' <summary>
''' This has the same name as the delegate above. VB tells the two apart by their number of type
''' parameters.
''' </summary>
Public Delegate Sub SettingsChangedEventHandler(Of T)(ByVal sender As Object, ByVal e As SettingsChangedEventArgs(Of T))

Public Enum eFeature
Scripts
Encryption
Licensing
DeployableToUSB
CheckForUpdates
QuickStartGuide
HelpFile
End Enum
Public Enum eFeatureLimit
TreeItemsCount
TasksCountTotal
TasksCountPerToDoList
ArchiveCapacity
End Enum
<Serializable()> _
Public Enum eSTDLEdition
FastPasteStandard = 0
FastPasteProfessional
End Enum
End Namespace

Namespace FastPaste.Events
Public Delegate Sub PropertyChangedEventHandler(Of T)(ByVal sender As Object, ByVal e As PropertyChangedEventArgs(Of T))
End Namespace

Namespace FastPaste.Model
<Serializable()> _
Public Enum SavePointVerisons
FastPaste_2 = 2
FastPaste_3 = 3
End Enum
Public Enum ShortcutConflictType
NoConflict = 0
MyConflict = 1
Conflict = 2
End Enum
End Namespace

Namespace FastPaste.Options
<Serializable> _
Public Enum AfterPasteActions
Noop = 0
Show = 1
Hide = 2
Minimize = 3
End Enum
<Serializable> _
Public Enum ButtonStyle
''' <summary>
''' This enum shares its first three names and their values 0, 1 and 2 with
''' Tellenia.Forms.Controls.ButtonStyle and adds Auto as 3, so code importing both namespaces must
''' qualify ButtonStyle.
''' </summary>
ImageAndText
Image
Text
Auto
End Enum
<Serializable> _
Public Enum PasteMethods
Control_V = 0
Shift_Insert = 1
Type_Keys = 2
End Enum
End Namespace

Namespace FastPaste.UI.Controls
Public Interface IEditor
    ReadOnly Property EditorToolStrip() As System.Windows.Forms.ToolStrip
    Property Content() As Object
    ReadOnly Property IsValid() As Boolean
    Event ContentChanged As System.EventHandler
    Sub Focus()
End Interface
''' <summary>
''' An editor whose content has the type T.
''' </summary>
Public Interface IEditor(Of T)
    Inherits IEditor
    ''' <summary>
    ''' Shadows hides the Object-typed Content of IEditor, so an implementer supplies both
    ''' properties, and a caller holding an IEditor reference reaches the Object one.
    ''' </summary>
    Shadows Property Content() As T
End Interface
End Namespace

Namespace FastPaste.Utils
Public Delegate Sub HotkeyPressedEventHandler(ByVal sender As Object, ByVal e As HotkeyPressedEventArgs)
End Namespace
