' Shared path and file helpers, used without an instance and keeping no state between calls. The
' path helpers split on the backslash or the directory separator and compare segments
' case-insensitively, so they expect Windows-style paths. SafeDelete clears the read-only
' attribute through EnsureNotReadOnly before deleting, then judges success by whether the file
' still exists. GetUniqueFileName tries numbered names until one is free. CopyWithoutEncryption
' uses a native copy that allows an unencrypted destination, turns its Win32 error code into an
' IOException, and uses File.Copy on systems before Windows XP.
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.ComponentModel
Imports System.Text
Imports System.Runtime.ConstrainedExecution
Imports System.Security

Imports Microsoft.Win32.SafeHandles
Imports System.Security.AccessControl
Imports Microsoft.Win32

Namespace FastPaste
Public MustInherit Class modFiles

  ''' <summary>
  ''' Result of AbsolutePathToRelativePath: when Relative is False, Path holds the absolute input
  ''' unchanged; when True, Path is relative to the base.
  ''' </summary>
  Public Structure stFilePath
    Dim Relative As Boolean
    Dim Path As String
  End Structure

  '===========================================================================
  Public Shared Function ExtractFileName(ByVal strPath As String) As String
    Dim intIndex As Integer

    If String.IsNullOrEmpty(strPath) Then Return "" 'Shouldn't happen Assert is in calling function

    intIndex = strPath.LastIndexOf("\")

    ' Only a backslash counts as a separator, and a match at index 0 is treated like no match, so
    ' \a.txt comes back whole. For C:\d\a.txt the index is 4 and the length 10, so the last 5
    ' characters, a.txt, are returned.
    If intIndex > 0 Then
      Return Right$(strPath, strPath.Length - (intIndex + 1))
    Else
      Return strPath
    End If
  End Function

  '===========================================================================
  Public Shared Function RemoveInvalidCharsFromFileName(ByVal strFileName As String) As String
    Dim strFn As String = strFileName

    ' Each character the platform rejects in file names is removed rather than replaced, so a name
    ' made only of such characters becomes empty.
    For Each c As Char In Path.GetInvalidFileNameChars()
      strFn = strFn.Replace(c, String.Empty)
    Next

    Return strFn
  End Function

  '===========================================================================
  Public Shared Function RelativePathToAbsolutePath(ByVal BasePath As String, ByVal RelativePath As String) As String

    ' Path.Combine does not resolve .. segments, and if RelativePath is itself rooted it is
    ' returned as is, ignoring BasePath.
    Return Path.Combine(BasePath, RelativePath)

  End Function

  '===========================================================================
  Public Shared Function GetFileSizeInKb(ByVal strFile As String) As Integer

    If Not File.Exists(strFile) Then Return 0
    Try
      Dim fileInfo As FileInfo = New FileInfo(strFile)

      ' The division is floating point and CInt rounds to the nearest integer with ties to even:
      ' 1536 bytes gives 2, 2560 gives 2 and 511 gives 0. A missing file also gives 0.
      Return CInt(fileInfo.Length / 1024)
    Catch ex As ArgumentException 'Shouldn't happen
      Trace.Fail(FP_Zero_Length_File_Name)
      Return 0
    End Try

  End Function

  '===========================================================================
  Public Shared Function AbsolutePathToRelativePath(ByVal BasePath As String, ByVal AbsolutePath As String) As stFilePath
    Dim BasePathSplit, AbsPathSplit As String(), paths As String(), result As New stFilePath
    Dim AreEvaluating, DifferentDrives As Boolean, list As List(Of String)

    ' Roots are compared only when both paths are rooted; if either is not, the segment walk below
    ' decides alone.
    AreEvaluating = System.IO.Path.IsPathRooted(BasePath) AndAlso System.IO.Path.IsPathRooted(AbsolutePath)

    If AreEvaluating Then
      ' Roots that differ, ignoring case, such as C:\ and D:\, cannot be bridged by .. steps, so
      ' the absolute path is returned unchanged.
      DifferentDrives = String.Compare(System.IO.Path.GetPathRoot(BasePath), System.IO.Path.GetPathRoot(AbsolutePath), True) <> 0
      If DifferentDrives Then
        result.Relative = False
        result.Path = AbsolutePath
        Return result
      End If
    End If

    list = New List(Of String)

    BasePathSplit = BasePath.Split(System.IO.Path.DirectorySeparatorChar)
    AbsPathSplit = AbsolutePath.Split(System.IO.Path.DirectorySeparatorChar)

    Dim lowestCommonLevel As Integer

    Dim count As Integer = System.Math.Min(BasePathSplit.Length, AbsPathSplit.Length)
    lowestCommonLevel = -1
    ' lowestCommonLevel ends as the index of the last leading segment that is equal in both paths,
    ' ignoring case, and stays -1 when the first segments already differ.
    For j As Integer = 0 To count - 1
      If String.Compare(BasePathSplit(j), AbsPathSplit(j), True) <> 0 Then Exit For

      lowestCommonLevel = j
    Next

    If lowestCommonLevel = -1 Then
      result.Relative = False
      result.Path = AbsolutePath
      Return result
    End If

    For j As Integer = lowestCommonLevel + 1 To BasePathSplit.Length - 1
      ' One .. per remaining base segment, and empty segments, as from a trailing backslash, add
      ' none. For base C:\a\b and path C:\a\c\d.txt the common level is 1, giving .. then c and
      ' d.txt, joined as ..\c\d.txt.
      If BasePathSplit(j).Length > 0 Then list.Add("..")
    Next

    For j As Integer = lowestCommonLevel + 1 To AbsPathSplit.Length - 1
      list.Add(AbsPathSplit(j))
    Next

    ' When both paths are equal the list is empty and ReDim to -1 gives an empty array, so Path
    ' becomes an empty string with Relative still True.
    ReDim paths(list.Count - 1)
    list.CopyTo(paths, 0)
    result.Relative = True
    result.Path = String.Join(System.IO.Path.DirectorySeparatorChar.ToString(), paths)

    Return result

  End Function

  '===========================================================================
  Public Shared Function SafeDelete(ByVal strFileName As String) As Boolean

    ' File.Delete refuses read-only files, so the attribute is cleared first; failures there are
    ' swallowed and show up as a failed delete.
    EnsureNotReadOnly(strFileName)

    ' Any caught exception makes the result False. File.Delete does not throw for a file that is
    ' already absent, so a missing file ends as True below.
    Try
      File.Delete(strFileName)
    Catch ex As ArgumentException 'Shouldn't happen
      Return False
    Catch ex As IOException
      Return False
    Catch ex As NotSupportedException 'Shouldn't happen
      Return False
    Catch ex As UnauthorizedAccessException
      Return False
    End Try

    'The file can't be deleted if it is open so now try to see if the file is there
    If Not File.Exists(strFileName) Then
      'The file is no longer there so the delete was successful
      Return True
    End If

    Return False
  End Function

  '===========================================================================
  Public Shared Sub EnsureNotReadOnly(ByVal strFileName As String)

    Dim fileAtt As FileAttributes
    ' Any failure to read the attributes ends the method quietly, leaving the caller's next file
    ' operation to report the problem.
    Try
      fileAtt = File.GetAttributes(strFileName)
    Catch ex As ArgumentException
      Return
    Catch ex As PathTooLongException
      Return
    Catch ex As NotSupportedException
      Return
    Catch ex As DirectoryNotFoundException
      Return
    Catch ex As FileNotFoundException
      Return
    Catch ex As IOException
      Return
    End Try

    If (fileAtt And FileAttributes.ReadOnly) <> FileAttributes.ReadOnly Then Exit Sub

    Try
      ' Only the read-only bit is cleared, so ReadOnly plus Archive becomes Archive alone; errors
      ' are swallowed for the same reason as above.
      File.SetAttributes(strFileName, fileAtt And Not FileAttributes.ReadOnly)
    Catch ex As ArgumentException 'Shouldn't happen Assert is in calling function
    Catch ex As PathTooLongException
    Catch ex As NotSupportedException
    Catch ex As DirectoryNotFoundException
    Catch ex As FileNotFoundException
    Catch ex As UnauthorizedAccessException
    End Try

  End Sub

  '===========================================================================
  Public Shared Function GetUniqueFileName(ByVal strFileName As String) As String
    Dim strTempDestFile As String
    Dim strTempFilename As String
    Dim intFileNum As Integer
    Dim strSanitizedName As String

    ' Files and folders both count as taken, so the returned name collides with neither; a free
    ' name is returned unchanged.
    If Not File.Exists(strFileName) AndAlso Not Directory.Exists(strFileName) Then Return strFileName


    'Get just the filename without the extension so we can
    '   start adding numbers to it to make it unique
    strTempFilename = Path.GetFileNameWithoutExtension(strFileName)

    strTempDestFile = Path.Combine(Path.GetDirectoryName(strFileName), strTempFilename)

    'Start at 1 so we come up with:
    '   somefile1.dat
    '   somefile2.dat
    'rather than
    '   somefile0.dat
    '   somefile1.dat
    intFileNum = 1

    Do
      strSanitizedName = strTempDestFile

      ' Candidates take the form dir\name [n].ext, for example C:\t\a [1].txt then C:\t\a [2].txt.
      ' A name with nothing before the extension, such as .txt, gets no space: C:\t\[1].txt.
      If strTempFilename <> "" Then
        strSanitizedName &= " "
      End If

      strSanitizedName &= "[" & intFileNum & "]" & Path.GetExtension(strFileName)

      If Not File.Exists(strSanitizedName) AndAlso Not Directory.Exists(strSanitizedName) Then Exit Do

      intFileNum += 1

      'If we have gone too high then stop it
      If intFileNum > 999 Then
        ' Numbers 1 through 999 are tried; once 999 is also taken the counter reaches 1000 and an
        ' IOException ends the search.
        Throw New IOException(FP_Failed_at_creating_Unique_File_Name)
      End If
    Loop

    'We did it !!!!!!!
    Return strSanitizedName

  End Function

  '===========================================================================
  Public Shared Function SafeGetFolderPath(ByVal Folder As Environment.SpecialFolder) As String

    ' Values outside the enumeration are rejected before they reach native code.
    If Not [Enum].IsDefined(GetType(Environment.SpecialFolder), Folder) Then
      Throw New ArgumentException(String.Format(CultureInfo.CurrentCulture, FP_Invalid_Special_Folder__0, CInt(Folder)))
    End If

    Dim path As StringBuilder = New StringBuilder(260)

    ' The folder value is passed with the &H8000 bit also set, and the text written into the
    ' 260-character buffer is returned.
    NativeWindowApi.SHGetSpecialFolderPath(IntPtr.Zero, CInt(Folder) Or &H8000, IntPtr.Zero, 0, path)
    Return path.ToString()
  End Function

  '===========================================================================
  Public Shared Sub CopyWithoutEncryption(ByVal sourceFileName As String, ByVal destFileName As String)
    ' Without overwrite, the native copy fails when the destination already exists.
    CopyWithoutEncryption(sourceFileName, destFileName, False) 'False = Do not overwrite
  End Sub

  '===========================================================================
  ' This copy method should be used if you need to avoid copying the target attributes
  ' This variant avoids copying file attributes and permissions and preserves the
  ' encryption state of the target file if the target already exists.
  ' If this method succeeds then the target file will not be encrypted. If this files or
  ' directories is encrypted, then the
  ' destination file will not be automatically encrypted as a result of this operation
  Public Shared Sub CopyWithoutEncryption(ByVal sourceFileName As String, ByVal destFileName As String, ByVal overwrite As Boolean)
    ' This function is not supported on anything but NT
    If Not NativeWindowApi.IsWinXPOrHigher Then
      ' Here the managed File.Copy is used instead, and the argument checks below are skipped
      ' because File.Copy performs its own.
      File.Copy(sourceFileName, destFileName, overwrite)
      Return
    End If

    If sourceFileName Is Nothing OrElse destFileName Is Nothing Then
      Throw New ArgumentNullException(If(sourceFileName Is Nothing, "sourceFileName", "destFileName"))
    End If

    If (sourceFileName.Length = 0) OrElse (destFileName.Length = 0) Then
      ' When both names are empty, the source is the one named.
      Throw New ArgumentException(If(sourceFileName.Length = 0, "sourceFileName", "destFileName"))
    End If

    ' Relative paths are resolved against the current directory before the native call.
    Dim source As String = Path.GetFullPath(sourceFileName)
    Dim destination As String = Path.GetFullPath(destFileName)

    ' Restartable copying and permission for an unencrypted destination are always requested;
    ' FailIfExists is added only when overwriting is not allowed.
    Dim flags As NativeWindowApi.CopyFileFlags = NativeWindowApi.CopyFileFlags.FileRestartable Or NativeWindowApi.CopyFileFlags.AllowDecryptedDestination
    If Not overwrite Then
      flags = flags Or NativeWindowApi.CopyFileFlags.FailIfExists
    End If
    ' Check if the function call succeeded
    If Not NativeWindowApi.CopyFileWithFlags(source, destination, Nothing, Nothing, Nothing, flags) Then
      ' The Win32 error is read straight after the failed call, before any later native call below
      ' can replace it.
      Dim errorCode As Integer = Marshal.GetLastWin32Error()
      Dim errorString As String = destFileName

      ' For codes other than 80 the source is probed by opening it, and if that fails the error
      ' names the source rather than the destination.
      If errorCode <> 80 Then
        Using safeHandle As SafeFileHandle = NativeWindowApi.CreateFile(source, &H80000000UI, FileShare.Read, Nothing, FileMode.Open,
                  0, IntPtr.Zero)
          If safeHandle.IsInvalid Then
            errorString = sourceFileName
          End If
        End Using
        ' Code 5 with a destination that is an existing folder becomes an access-denied
        ' IOException naming the destination, with 5 as its HResult.
        If errorCode = 5 AndAlso Directory.Exists(destination) Then
          Throw New IOException(String.Format(CultureInfo.CurrentCulture, FP_Access_to__0__is_denied, destFileName), 5)
        End If
      End If

      ' The Visual Basic runtime's internal helper is located by reflection. When both the type
      ' and its static non-public GetFileIOWin32Exception(Integer, String) resolve, it is invoked
      ' through ErrorCallback with the code and the chosen path.
      Dim t As Type = Type.GetType("Microsoft.VisualBasic.ThrowHelper, Microsoft.VisualBasic, Version=8.0.0.0, Culture=Neutral, PublicKeyToken=B03F5F7F11D50A3A")
      If t IsNot Nothing Then
        ' dynamicly open a call to ThrowHelper.GetFileIOWin32exception
        Dim method As MethodInfo = t.GetMethod("GetFileIOWin32Exception", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, New Type() {GetType(Integer), GetType(String)}, Nothing)
        If method IsNot Nothing Then
          Dim exceptionCreator As ErrorCallback = DirectCast([Delegate].CreateDelegate(GetType(ErrorCallback), Nothing, method), ErrorCallback)
          exceptionCreator(errorCode, errorString)
        End If
      End If
      ' Reached whenever nothing above has thrown: the message text and the HResult both come from
      ' the Win32 code.
      Throw New IOException(NativeWindowApi.GetMessage(errorCode), NativeWindowApi.MakeHRFromErrorCode(errorCode))
    End If
  End Sub

  ''' <summary>
  ''' Signature used to bind the reflected helper: an error code and a path.
  ''' </summary>
  Private Delegate Sub ErrorCallback(ByVal errorCode As Integer, ByVal path As String)

End Class
End Namespace
