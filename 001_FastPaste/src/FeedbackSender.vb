' Posts user feedback to one of two web service addresses as a single URL-encoded form body.
' SendFeedback builds that body from looked-up text fragments and escaped values, and uses
' SplitIntoChunks to escape the message piece by piece. It writes the ASCII bytes as the request
' body and compares the response text with an expected reply. Network failures come back as a
' False result instead of an exception.
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Sends user feedback to a web service.
''' </summary>
Friend Module FeedbackSender

    ''' <summary>
    ''' Splits a text into chunks of at most the given length.
    ''' </summary>
    Public Function SplitIntoChunks(ByVal text As String, Optional ByVal chunkSize As Integer = 32766) As String()
        ' Walks the text from the front, cutting chunkSize characters off on each pass; the last
        ' piece is whatever remains. For 70000 characters and the default 32766, the result is
        ' 32766, 32766 and 4468 characters. Empty text skips the loop and yields an empty array.
        Dim chunks As List(Of String) = New List(Of String)
        Dim remaining As String = text

        Do While remaining.Length > 0
            If remaining.Length <= chunkSize Then
                chunks.Add(remaining.Substring(0, remaining.Length))
                Exit Do
            Else
                chunks.Add(remaining.Substring(0, chunkSize))
                remaining = remaining.Substring(chunkSize)
            End If
        Loop

        Return chunks.ToArray()
    End Function

    ''' <summary>
    ''' Posts the feedback and returns True if the service accepted it.
    ''' </summary>
    Public Function SendFeedback(ByVal message As String, ByVal email As String, ByVal senderName As String, ByVal target As FeedbackTarget) As Boolean
        Try
            Dim postData As String

            Select Case target
                Case FeedbackTarget.Primary
                    postData = StringTable.LookupString(9687)
                Case Else
                    postData = StringTable.LookupString(9642)
            End Select

            postData = postData & StringTable.LookupString(9558) & Uri.EscapeDataString(email)
            postData &= StringTable.LookupString(9598)
            postData = postData & StringTable.LookupString(9495) & Uri.EscapeDataString(FastPaste.modMain.FPInfo.ReleaseNumber.ToString())
            postData = postData & StringTable.LookupString(9928) & Uri.EscapeDataString(FastPaste.modFeatureManager.FeatureManager.GetApplicationName(False, True) & StringTable.LookupString(9939))
            postData &= StringTable.LookupString(9964)

            ' The message is escaped in pieces of at most 32766 characters, so no single
            ' Uri.EscapeDataString call receives a longer string; the escaped pieces are appended
            ' in their original order.
            Dim chunks As String() = SplitIntoChunks(message, 32766)
            For Each chunk As String In chunks
                postData &= Uri.EscapeDataString(chunk)
            Next

            ' A blank or whitespace-only name counts as empty because of Trim, and is replaced
            ' with a looked-up default.
            If senderName.Trim() = "" Then
                senderName = StringTable.LookupString(27500)
            End If
            postData = postData & StringTable.LookupString(9975) & Uri.EscapeDataString(senderName)

            ' Escaped values contain only ASCII characters, so ASCII encoding keeps them byte for
            ' byte. ContentLength is taken from the encoded byte count, not from the string
            ' length.
            Dim textEncoding As Encoding = New ASCIIEncoding()
            Dim data As Byte() = textEncoding.GetBytes(postData)

            Dim request As WebRequest = WebRequest.Create(StringTable.LookupString(9872))
            request.Method = StringTable.LookupString(9800)
            request.ContentType = StringTable.LookupString(9805)
            request.ContentLength = data.Length

            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(data, 0, data.Length)
            requestStream.Close()

            Dim response As WebResponse = request.GetResponse()
            Dim responseStream As Stream = response.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(responseStream)
            Dim responseText As String = reader.ReadToEnd()
            response.Close()

            ' Success requires the whole response text to equal the looked-up expected reply
            ' exactly; any other reply gives False.
            If responseText = StringTable.LookupString(24315) Then
                Return True
            Else
                Return False
            End If

        Catch ex As WebException
            ' Only a WebException is caught here: it is traced and turned into False, while any
            ' other exception reaches the caller.
            Trace.WriteLine(StringTable.LookupString(9839))
            Trace.WriteLine(ex.ToString())
            Trace.WriteLine("")
            Trace.WriteLine("")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The service that receives the feedback.
    ''' </summary>
    Public Enum FeedbackTarget As Integer
        Primary = 0
        Secondary = 1
    End Enum

End Module
