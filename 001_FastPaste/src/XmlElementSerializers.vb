''' <summary>
''' Base for every serializer below. It is built on XmlSerializer's protected parameterless
''' constructor, so no type mapping is generated from reflection. All reading and writing goes
''' through the overrides here and in each subclass.
''' </summary>
Friend MustInherit Class XmlElementSerializerBase
    Inherits System.Xml.Serialization.XmlSerializer

    ''' <summary>
    ''' XmlSerializer calls this once per Deserialize call and hands the result to the protected
    ''' Deserialize overload. Every subclass DirectCasts that argument to SerializationReader.
    ''' Returning any other reader type here would make each load throw InvalidCastException.
    ''' </summary>
    Protected Overrides Function CreateReader() As System.Xml.Serialization.XmlSerializationReader
        ' A new reader is made for every call, so no read state carries over between documents.
        Return New SerializationReader
    End Function
    ''' <summary>
    ''' Mirror of CreateReader. Every subclass DirectCasts the writer it receives to
    ''' ObjectXmlWriter, so the two must stay the same type.
    ''' </summary>
    Protected Overrides Function CreateWriter() As System.Xml.Serialization.XmlSerializationWriter
        ' A new writer is made for every call, so no write state carries over between saves.
        Return New ObjectXmlWriter
    End Function
    ''' <summary>
    ''' Protected so that only the element serializers below can be created. Each one adds the
    ''' root-name check and the write and read calls for a single object kind.
    ''' </summary>
    Protected Sub New()
    End Sub
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer01
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' Each serializer below is a triple: one root element name, one Write method and one Read
    ''' method. The name checked here must be the root that the Write method produces and the Read
    ''' method expects. If they disagree, a saved file will not be recognised when it is loaded
    ''' again.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' IsStartElement first calls MoveToContent, so whitespace, comments and processing
        ' instructions before the root are skipped and the reader is left on the root. The match
        ' is on local name and on the empty namespace, and it is case-sensitive. A root carrying a
        ' default xmlns is rejected even if its local name matches.
        Return xmlReader.IsStartElement(StringTable.LookupString(57136), "")
    End Function
    ''' <summary>
    ''' Reached only through XmlSerializer's public Serialize overloads. Those pass in the writer
    ''' built by CreateWriter, which is why the DirectCast cannot fail while CreateWriter is left
    ''' unchanged.
    ''' </summary>
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The object arrives typed as Object. Any check that it is of the kind this serializer
        ' handles is left to the writer method.
        DirectCast(writer, ObjectXmlWriter).WritePortableSettingsProvider(objectToSerialize)
    End Sub
    ''' <summary>
    ''' Reached only through XmlSerializer's public Deserialize overloads, after they have made a
    ''' reader with CreateReader.
    ''' </summary>
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The value comes back as Object. Callers must cast it to the kind written by the paired
        ' Write method.
        Return DirectCast(reader, SerializationReader).ReadPortableSettingsProvider()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer02
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' This and every later serializer repeat the pattern of ElementSerializer01. Only the root
    ''' name and the Write and Read methods differ. When adding a new kind, the same three parts
    ''' must be kept in step.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The root-name rules from ElementSerializer01 apply to every CanDeserialize below.
        ' Skipping is done with MoveToContent, and an exact, case-sensitive local-name match is
        ' required in the empty namespace.
        Return xmlReader.IsStartElement(StringTable.LookupString(55513), "")
    End Function
    ''' <summary>
    ''' This override writes no root check of its own. The root element and everything under it come
    ''' from WriteSettingsEventArgs, so that method alone fixes the name CanDeserialize must later
    ''' accept.
    ''' </summary>
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The object is passed on unchanged. A null, or an object of another kind, reaches
        ' WriteSettingsEventArgs as it is, and that method decides what follows.
        DirectCast(writer, ObjectXmlWriter).WriteSettingsEventArgs(objectToSerialize)
    End Sub
    ''' <summary>
    ''' Read methods return Object for every kind, including small values such as those for dates,
    ''' weekdays and months further down. A caller must unbox or cast to the exact type the paired
    ''' Write method took.
    ''' </summary>
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' Whatever ReadSettingsEventArgs builds is handed straight back, with no further
        ' conversion or validation in this class.
        Return DirectCast(reader, SerializationReader).ReadSettingsEventArgs()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer03
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The string is looked up again on each call. This class has no fields of its own, so
        ' nothing is cached between probes.
        Return xmlReader.IsStartElement(StringTable.LookupString(55531), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The root element is emitted by WriteClipItem, not here. The name checked above stays
        ' correct only while that method keeps writing the same root.
        DirectCast(writer, ObjectXmlWriter).WriteClipItem(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' This override does not call CanDeserialize first. A document with a different root still
        ' goes straight into ReadClipItem, and that method alone decides the outcome.
        Return DirectCast(reader, SerializationReader).ReadClipItem()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer04
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' IsStartElement leaves the reader on the element it examined. A caller that gets True can
    ''' therefore pass the same reader to Deserialize without moving it back.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55524), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteClipItemType is called by name. Renaming it on ObjectXmlWriter touches only this
        ' line, but the root it writes must still match the check above.
        DirectCast(writer, ObjectXmlWriter).WriteClipItemType(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' An exception thrown inside ReadClipItemType reaches the caller of the public Deserialize
        ' wrapped by XmlSerializer in an InvalidOperationException, with the original kept as the
        ' inner exception.
        Return DirectCast(reader, SerializationReader).ReadClipItemType()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer05
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' Each serializer passes its own number to StringTable.LookupString. If two numbers ever
    ''' yielded the same string, both serializers would claim the same documents, and the caller's
    ''' probing order would pick the winner.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55549), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' Before this runs, the base Serialize has made the writer with CreateWriter and
        ' initialised it with the target XmlWriter, so WriteClipItemShortcuts can start writing at
        ' once.
        DirectCast(writer, ObjectXmlWriter).WriteClipItemShortcuts(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The base Deserialize has likewise initialised the reader with the source XmlReader, so
        ' ReadClipItemShortcuts starts from wherever that reader currently stands.
        Return DirectCast(reader, SerializationReader).ReadClipItemShortcuts()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer06
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' NotInheritable means no further subclass can override this check and separate it from the
    ''' WriteSavePointVersion and ReadSavePointVersion pair.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55439), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' Nothing is returned from here. The only output is what WriteSavePointVersion writes
        ' through the writer to its underlying XmlWriter.
        DirectCast(writer, ObjectXmlWriter).WriteSavePointVersion(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadSavePointVersion takes no arguments, so all of its input comes from the state the
        ' base class placed in the reader. No option can be passed in from this point.
        Return DirectCast(reader, SerializationReader).ReadSavePointVersion()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer07
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Only the current element's name and namespace are compared. Attributes and children are
        ' not inspected, so True here does not promise that ReadShortcutConflictType will succeed.
        Return xmlReader.IsStartElement(StringTable.LookupString(55441), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The object's run-time type is not checked at this level. Any mismatch surfaces, if at
        ' all, inside WriteShortcutConflictType.
        DirectCast(writer, ObjectXmlWriter).WriteShortcutConflictType(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadShortcutConflictType()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer08
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' Worked case: the reader stands on the XML declaration. MoveToContent moves it to the first
    ''' element, whose local name and empty namespace are then compared with the looked-up string.
    ''' If both match, the result is True.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55462), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WritePaths owns the whole output, including the root element, which must carry the name
        ' tested by CanDeserialize above.
        DirectCast(writer, ObjectXmlWriter).WritePaths(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The value returned by ReadPaths is widened to Object here. The caller recovers it with a
        ' cast to the type WritePaths was given.
        Return DirectCast(reader, SerializationReader).ReadPaths()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer09
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' If the reader already stands on a child element rather than the root, MoveToContent leaves
    ''' it there and the child's name is tested. A match then depends on that child, not on the
    ''' document root.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55484), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' A fresh writer from the base class is used for each save, so nothing written for an
        ' earlier object reaches WriteClipActions.
        DirectCast(writer, ObjectXmlWriter).WriteClipActions(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadClipActions()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer10
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' When the reader stands on an end tag or on text, MoveToContent stops there rather than
        ' at a start element, and the result is False.
        Return xmlReader.IsStartElement(StringTable.LookupString(55368), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteClipboardActions(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadClipboardActions receives a reader made fresh by CreateReader for this call, so
        ' state from an earlier load cannot leak into it.
        Return DirectCast(reader, SerializationReader).ReadClipboardActions()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer11
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' A caller holding several of these serializers can probe them one after another. This one
    ''' answers True only for the root paired with WriteApplicationDeployer and
    ''' ReadApplicationDeployer.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55385), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' An exception from WriteApplicationDeployer reaches the caller of the public Serialize
        ' wrapped by XmlSerializer in an InvalidOperationException.
        DirectCast(writer, ObjectXmlWriter).WriteApplicationDeployer(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The only step here is the hand-off to ReadApplicationDeployer. Any defaulting of missing
        ' values must happen inside that method.
        Return DirectCast(reader, SerializationReader).ReadApplicationDeployer()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer12
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The check costs one string lookup and one reader move. The body of the document is not
        ' read until Deserialize is called.
        Return xmlReader.IsStartElement(StringTable.LookupString(55405), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The argument is typed Object, so the compiler cannot catch a wrong object being sent to
        ' WriteProjectToHtmlConvertor. Only the run-time behaviour of that method will show it.
        DirectCast(writer, ObjectXmlWriter).WriteProjectToHtmlConvertor(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadProjectToHtmlConvertor()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer13
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The root name is not stored in this class. Changing what StringTable.LookupString
        ' returns for this number changes which documents are accepted.
        Return xmlReader.IsStartElement(StringTable.LookupString(55412), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteFeatureManager(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' Deserialize returns whatever ReadFeatureManager returns, including Nothing if that
        ' method yields it. Callers should not assume a non-null result from this layer.
        Return DirectCast(reader, SerializationReader).ReadFeatureManager()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer14
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' IsStartElement compares names with ordinal equality. A root whose name differs only in
    ''' letter case is therefore refused here.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55302), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' Calling WriteLanguageHelpers through the instance made by CreateWriter is the only path
        ' into it from this class.
        DirectCast(writer, ObjectXmlWriter).WriteLanguageHelpers(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' If ReadLanguageHelpers returns without consuming the root's end tag, the base class does
        ' not repair the position. Any such rule belongs to that method.
        Return DirectCast(reader, SerializationReader).ReadLanguageHelpers()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer15
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Like the other CanDeserialize overrides, this one has no side effect beyond moving the
        ' reader to content. It does not read or validate the element's body.
        Return xmlReader.IsStartElement(StringTable.LookupString(55337), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' One instance of this class can serve repeated saves, because the writer used by
        ' WritePromoFeatureHighlight is created anew for each call.
        DirectCast(writer, ObjectXmlWriter).WritePromoFeatureHighlight(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadPromoFeatureHighlight()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer16
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Only the looked-up string differs from its neighbours. The namespace argument is the
        ' same empty string used everywhere in this file.
        Return xmlReader.IsStartElement(StringTable.LookupString(55344), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteFeatureLimit(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The result of ReadFeatureLimit is returned unboxed and untyped, as Object, for the
        ' caller to cast.
        Return DirectCast(reader, SerializationReader).ReadFeatureLimit()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer17
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' A True result means only that the next element is a start tag with the expected local name
    ''' and no namespace. It says nothing about the kind of object WriteFeature would have been
    ''' given.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        Return xmlReader.IsStartElement(StringTable.LookupString(55758), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteFeature must produce a single root element so that a later CanDeserialize probe
        ' finds the name it expects on the first element.
        DirectCast(writer, ObjectXmlWriter).WriteFeature(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' Deserialize has no fallback: if ReadFeature throws, the caller receives no partial
        ' object.
        Return DirectCast(reader, SerializationReader).ReadFeature()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer18
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The lookup number here is distinct from every other one in this file. Only the strings
        ' it yields, not the numbers, decide whether two serializers collide.
        Return xmlReader.IsStartElement(StringTable.LookupString(55751), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteUpdateChecker(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadUpdateChecker is reached only after the base class has initialised the reader.
        ' Calling this override directly with an uninitialised reader is not a supported path.
        Return DirectCast(reader, SerializationReader).ReadUpdateChecker()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer19
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' When documents are probed with several serializers, CanDeserialize is the only test that
        ' separates this kind from the others in this file.
        Return xmlReader.IsStartElement(StringTable.LookupString(55786), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The pairing with ReadLatestVersionInfo holds only while both methods agree on the root
        ' element and on the layout beneath it.
        DirectCast(writer, ObjectXmlWriter).WriteLatestVersionInfo(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadLatestVersionInfo()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer20
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The string returned for this number must equal the root written by WriteError, character
        ' for character, for saved output to be recognised again.
        Return xmlReader.IsStartElement(StringTable.LookupString(55794), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The object goes to WriteError without a null check at this level.
        DirectCast(writer, ObjectXmlWriter).WriteError(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' Any exception inside ReadError comes back to the caller wrapped by the base
        ' XmlSerializer rather than in its raw form.
        Return DirectCast(reader, SerializationReader).ReadError()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer21
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Passing the empty string as the namespace restricts the match to elements with no
        ' namespace URI. Output from WriteErrorHandlingOptions must therefore not declare a
        ' default namespace on its root.
        Return xmlReader.IsStartElement(StringTable.LookupString(55691), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteErrorHandlingOptions(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The cast to SerializationReader succeeds only because the base CreateReader returns that
        ' exact type. A subclass reader would also pass the cast.
        Return DirectCast(reader, SerializationReader).ReadErrorHandlingOptions()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer22
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' No state from an earlier call influences this test, since the class keeps no fields and
        ' each probe looks the name up afresh.
        Return xmlReader.IsStartElement(StringTable.LookupString(55696), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteFiles is the single place that decides how the object's contents are laid out under
        ' the root.
        DirectCast(writer, ObjectXmlWriter).WriteFiles(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadFiles()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer23
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Probing this serializer with a reader that has already been read past the document's
        ' root tests whichever element the reader now stands on.
        Return xmlReader.IsStartElement(StringTable.LookupString(55721), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteFilePath(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadFilePath must read exactly the structure WriteFilePath produces, so any change to
        ' one needs the same change in the other.
        Return DirectCast(reader, SerializationReader).ReadFilePath()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer24
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The looked-up name and the root emitted by WriteMainExit form a contract that neither
        ' this class nor the base enforces at compile time.
        Return xmlReader.IsStartElement(StringTable.LookupString(55716), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' Output goes only through the ObjectXmlWriter that the base created and initialised for
        ' this call.
        DirectCast(writer, ObjectXmlWriter).WriteMainExit(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadMainExit()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer25
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The reader is moved only as far as the first content node. A True result leaves it on
        ' the root start tag, ready for ReadStartupNewInstance.
        Return xmlReader.IsStartElement(StringTable.LookupString(55728), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteStartupNewInstance(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The returned object is whatever ReadStartupNewInstance built, passed back without
        ' copying or checks.
        Return DirectCast(reader, SerializationReader).ReadStartupNewInstance()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer26
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' A False here does not throw. The caller may go on to probe another serializer with the
        ' same reader, now positioned on content.
        Return xmlReader.IsStartElement(StringTable.LookupString(55642), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WritePrevInstance decides how a null or default value is represented, since this
        ' override forwards it without inspection.
        DirectCast(writer, ObjectXmlWriter).WritePrevInstance(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadPrevInstance()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer27
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' As with the other serializers, acceptance is decided entirely by the root element's
        ' local name and its lack of a namespace.
        Return xmlReader.IsStartElement(StringTable.LookupString(55658), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteMainStartup(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadMainStartup has no parameter for the expected type, so the reader's current position
        ' is its only input.
        Return DirectCast(reader, SerializationReader).ReadMainStartup()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer28
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Changing the number passed to StringTable.LookupString changes which saved documents
        ' this class accepts, without any change to WriteEdition or ReadEdition.
        Return xmlReader.IsStartElement(StringTable.LookupString(55673), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' A wrong-kind object given to the public Serialize still reaches WriteEdition, because
        ' this override performs no type test.
        DirectCast(writer, ObjectXmlWriter).WriteEdition(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The caller casts the Object from ReadEdition back to the type that WriteEdition took. A
        ' different cast fails at run time, not here.
        Return DirectCast(reader, SerializationReader).ReadEdition()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer29
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Worked case: if the root carries a prefix bound to some namespace, its NamespaceURI is
        ' not empty, so the comparison fails and the result is False even when the local name
        ' matches.
        Return xmlReader.IsStartElement(StringTable.LookupString(55670), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteFpInfo(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadFpInfo consumes the reader initialised by the base class. This override adds no
        ' position checks before or after it.
        Return DirectCast(reader, SerializationReader).ReadFpInfo()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer30
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' This test covers only the root, so documents whose inner layout has changed still pass.
        ' Differences surface only inside ReadStartupParams.
        Return xmlReader.IsStartElement(StringTable.LookupString(55552), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteStartupParams receives the object as Object. Unpacking it to its real type happens
        ' in that method.
        DirectCast(writer, ObjectXmlWriter).WriteStartupParams(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadStartupParams()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer31
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Each probe repeats the string lookup and reader move, so probing many serializers in a
        ' row costs one lookup per serializer asked.
        Return xmlReader.IsStartElement(StringTable.LookupString(55575), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteTelleniaWeb(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadTelleniaWeb's result goes back as Object, so a caller that expects a specific type
        ' must cast it.
        Return DirectCast(reader, SerializationReader).ReadTelleniaWeb()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer32
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The answer depends only on the first content node, which makes the order of probing
        ' among serializers matter only if two of them accept the same name.
        Return xmlReader.IsStartElement(StringTable.LookupString(55588), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The base class owns the XmlWriter passed to Serialize. WriteMessageListener writes into
        ' it through the ObjectXmlWriter made for this call.
        DirectCast(writer, ObjectXmlWriter).WriteMessageListener(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadMessageListener()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer33
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Acceptance requires an element start tag. A document whose first content is text makes
        ' IsStartElement return False.
        Return xmlReader.IsStartElement(StringTable.LookupString(55607), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteLicenseReader receives exactly the object handed to the public Serialize, with no
        ' copy made here.
        DirectCast(writer, ObjectXmlWriter).WriteLicenseReader(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadLicenseReader's exceptions are not caught in this class. They propagate through the
        ' base Deserialize, which wraps them.
        Return DirectCast(reader, SerializationReader).ReadLicenseReader()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer34
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The match uses the empty namespace, so the root written by WriteCustomerData must be in
        ' no namespace for this check to pass.
        Return xmlReader.IsStartElement(StringTable.LookupString(56018), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteCustomerData(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' Nothing here checks that ReadCustomerData consumed the whole document. Any content after
        ' the root is left to the caller's reader.
        Return DirectCast(reader, SerializationReader).ReadCustomerData()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer35
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' This override reads no attributes. Root attributes written by WriteTextValue, if any,
        ' play no part in acceptance.
        Return xmlReader.IsStartElement(StringTable.LookupString(56033), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The call is forwarded unchanged, so any formatting of the value is done in
        ' WriteTextValue.
        DirectCast(writer, ObjectXmlWriter).WriteTextValue(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadTextValue()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer36
    Inherits XmlElementSerializerBase

    ''' <summary>
    ''' The answer is True only when the first content node is a start element whose name equals the
    ''' looked-up string and whose namespace is empty.
    ''' </summary>
    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The lookup number alone chooses the root element name. Changing it without changing the
        ' Write and Read pair stops files saved earlier from being accepted by this serializer.
        Return xmlReader.IsStartElement(StringTable.LookupString(56059), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteTempFiles is given the object exactly as received. Validation of its kind, if any,
        ' happens inside that method.
        DirectCast(writer, ObjectXmlWriter).WriteTempFiles(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadTempFiles must accept every document WriteTempFiles produces, or saved files that
        ' pass CanDeserialize will still fail here.
        Return DirectCast(reader, SerializationReader).ReadTempFiles()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer37
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' This check and ElementSerializer38's use different lookup numbers. They stay apart only
        ' while the strings those numbers return differ.
        Return xmlReader.IsStartElement(StringTable.LookupString(55944), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteWindowInfoState(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The value from ReadWindowInfoState is returned unchanged, for the caller to cast to the
        ' type written by WriteWindowInfoState.
        Return DirectCast(reader, SerializationReader).ReadWindowInfoState()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer38
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Because only the local name is compared, a document saved for another serializer is
        ' refused here unless both lookups return the same string.
        Return xmlReader.IsStartElement(StringTable.LookupString(55942), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteWindowInfo controls the root it writes. If it stopped writing the name checked
        ' above, later loads would be refused by this class.
        DirectCast(writer, ObjectXmlWriter).WriteWindowInfo(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadWindowInfo()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer39
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The reader is not rewound after the test. A caller that probes and then reads relies on
        ' MoveToContent having left the reader on the root.
        Return xmlReader.IsStartElement(StringTable.LookupString(55953), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteWindowInfoConverter(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadWindowInfoConverter is called only after the base has set up the reader. No argument
        ' from the public Deserialize call reaches it directly.
        Return DirectCast(reader, SerializationReader).ReadWindowInfoConverter()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer40
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Root-name agreement with WriteSuspendHelper is the only link between saving and loading
        ' for this kind. No version or type attribute is checked here.
        Return xmlReader.IsStartElement(StringTable.LookupString(55973), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteSuspendHelper receives the object untyped. The compiler cannot warn if a caller
        ' hands this serializer the wrong kind.
        DirectCast(writer, ObjectXmlWriter).WriteSuspendHelper(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadSuspendHelper()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer41
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' A True result here depends on the name check alone. Other serializers in the file may
        ' accept a different root from the same reader.
        Return xmlReader.IsStartElement(StringTable.LookupString(55990), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteSimpleSuspendHelper(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' What ReadSimpleSuspendHelper returns is passed back as Object, with no cast attempted in
        ' this class.
        Return DirectCast(reader, SerializationReader).ReadSimpleSuspendHelper()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer42
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The name is checked against the first element only. Nested elements with the same name
        ' elsewhere in the document play no part.
        Return xmlReader.IsStartElement(StringTable.LookupString(55901), "")
    End Function
    ''' <summary>
    ''' WriteDate is handed the object untouched. Unboxing or converting it to a date value is left
    ''' to that method.
    ''' </summary>
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' Like every Serialize here, this relies on CreateWriter in the base class returning
        ' ObjectXmlWriter.
        DirectCast(writer, ObjectXmlWriter).WriteDate(objectToSerialize)
    End Sub
    ''' <summary>
    ''' ReadDate's result comes back as Object. A null returned by ReadDate reaches the caller
    ''' unchanged.
    ''' </summary>
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' Like every Deserialize here, this relies on CreateReader in the base class returning
        ' SerializationReader.
        Return DirectCast(reader, SerializationReader).ReadDate()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer43
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Worked case: the document opens with a comment followed by the root. MoveToContent skips
        ' the comment, and only then is the root's name compared with the looked-up string.
        Return xmlReader.IsStartElement(StringTable.LookupString(55893), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteWeekday writes the root element and its content in one call. No separate start or
        ' end element is written here.
        DirectCast(writer, ObjectXmlWriter).WriteWeekday(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' The caller gets exactly the Object ReadWeekday returns and must cast it to the type
        ' WriteWeekday took.
        Return DirectCast(reader, SerializationReader).ReadWeekday()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer44
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Acceptance does not look at the value inside the element. Whether its content can be
        ' read is settled only later in ReadMonth.
        Return xmlReader.IsStartElement(StringTable.LookupString(55918), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WriteMonth(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadMonth does the whole read. If it throws, the base Deserialize reports the failure to
        ' the caller wrapped in an InvalidOperationException.
        Return DirectCast(reader, SerializationReader).ReadMonth()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer45
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' A root carrying the expected name but written with a namespace prefix is refused, since
        ' its namespace URI is not the empty string.
        Return xmlReader.IsStartElement(StringTable.LookupString(55909), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteDateLabelType gets the object as given. A value of another enumeration or type is
        ' not caught at this level.
        DirectCast(writer, ObjectXmlWriter).WriteDateLabelType(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadDateLabelType()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer46
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The looked-up string must be spelled exactly as the root written by WritePasteMethod, or
        ' saved files are refused when they are loaded again.
        Return xmlReader.IsStartElement(StringTable.LookupString(55810), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        DirectCast(writer, ObjectXmlWriter).WritePasteMethod(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadPasteMethod's result is returned as is, so the caller handles a null or an
        ' unexpected value.
        Return DirectCast(reader, SerializationReader).ReadPasteMethod()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer47
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' Like every CanDeserialize in this file, this test moves the reader to content and then
        ' looks only at the current element.
        Return xmlReader.IsStartElement(StringTable.LookupString(55839), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' WriteAfterPasteAction is given the object without inspection, and any error it raises
        ' reaches the caller through the base Serialize.
        DirectCast(writer, ObjectXmlWriter).WriteAfterPasteAction(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        Return DirectCast(reader, SerializationReader).ReadAfterPasteAction()
    End Function
End Class

'----------------------------------------------------------------
Friend NotInheritable Class ElementSerializer48
    Inherits XmlElementSerializerBase

    Public Overrides Function CanDeserialize(ByVal xmlReader As System.Xml.XmlReader) As Boolean
        ' The root name checked here must stay paired with WriteButtonStyle and ReadButtonStyle.
        ' Changing any one of the three alone breaks loading of files saved before.
        Return xmlReader.IsStartElement(StringTable.LookupString(55841), "")
    End Function
    Protected Overrides Sub Serialize(ByVal objectToSerialize As Object, ByVal writer As System.Xml.Serialization.XmlSerializationWriter)
        ' The output of WriteButtonStyle is the only content this serializer writes for a save.
        DirectCast(writer, ObjectXmlWriter).WriteButtonStyle(objectToSerialize)
    End Sub
    Protected Overrides Function Deserialize(ByVal reader As System.Xml.Serialization.XmlSerializationReader) As Object
        ' ReadButtonStyle's value is returned as Object, and the caller must cast it to the type
        ' originally passed to WriteButtonStyle.
        Return DirectCast(reader, SerializationReader).ReadButtonStyle()
    End Function
End Class
