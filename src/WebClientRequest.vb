''' <summary>
''' Both methods catch every exception and return a fixed error text in place of the body, so
''' callers never see a throw.
''' </summary>
Public Class WebClientRequest

    ''' <summary>
    ''' A caller can tell failure from a real reply only by matching the error text.
    ''' </summary>
    Function WebRequestPost(ByVal strURL As String, ByVal strPostData As String, Optional ByVal intRequestTimeout As Integer = 30 * 1000) As String
        'request_timeout in milliseconds, default = 30 seconds

        Dim strMsg As New Text.StringBuilder("")

        Dim objResponse As System.Net.WebResponse
        Try
            Dim objWebReq As System.Net.WebRequest = System.Net.WebRequest.Create(strURL)

            objWebReq.Method = "POST"

            objWebReq.ContentType = "application/x-www-form-urlencoded"

            'URL Encode the ContentData to make sure that "=" or "&" signs cannot break the HttpRequest.  If "=" or "&"
            'are needed between name value pairs they should remain un-encoded.

            Dim sbPostDataEncoded As New System.Text.StringBuilder
            ' These delimiters are copied as-is and only the text between them is encoded. For
            ' example, "name=John Doe&x=1" becomes "name=John+Doe&x=1".
            Dim trimchars() As Char = {"?"c, "="c, "&"c}

            'Check for a valid Post Data then encode the Post Data
            If Not strPostData = Nothing Then

                Dim currpos As Integer = 0
                Dim nextpos As Integer
                Do While currpos < strPostData.Length
                    nextpos = strPostData.IndexOfAny(trimchars, currpos)
                    If nextpos = -1 Then
                        sbPostDataEncoded.Append(Web.HttpUtility.UrlEncode(strPostData.Substring(currpos, strPostData.Length - currpos)))
                        Exit Do
                    End If
                    sbPostDataEncoded.Append(Web.HttpUtility.UrlEncode(strPostData.Substring(currpos, nextpos - currpos)))
                    sbPostDataEncoded.Append(strPostData.Substring(nextpos, 1))
                    currpos = nextpos + 1
                Loop

                ' UrlEncode output and the delimiters are ASCII, so the byte count equals the
                ' character count. ContentLength must be set before the request stream is opened.
                Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sbPostDataEncoded.ToString)
                objWebReq.ContentLength = bytes.Length
                Using os As IO.Stream = objWebReq.GetRequestStream()
                    os.Write(bytes, 0, bytes.Length)
                End Using
            Else
                objWebReq.ContentLength = 0
            End If

            objWebReq.Timeout = intRequestTimeout
            ' Non-success HTTP statuses throw here and end in the Catch, so the server's error
            ' body is not returned.
            objResponse = objWebReq.GetResponse

            Dim myReceiveStream As IO.Stream
            myReceiveStream = objResponse.GetResponseStream
            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")

            Dim myStreamReader As New IO.StreamReader(myReceiveStream, encode)

            Dim read(256) As Char

            ' Read 256 characters to a time and ad the returned characters to the message
            Dim count As Integer = myStreamReader.Read(read, 0, 256)

            Do While count > 0
                Dim str As New [String](read, 0, count)
                strMsg.Append(str)
                count = myStreamReader.Read(read, 0, 256)
            Loop

        Catch ex As Exception
            ' Appended after any text already read, so a failure mid-read returns a partial body
            ' followed by this text.
            strMsg.Append("The request URL could not be found or was malformed")
        Finally
            If Not objResponse Is Nothing Then
                objResponse.Close()
            End If
        End Try

        Return strMsg.ToString

    End Function

    ''' <summary>
    ''' The URL is sent unchanged with no encoding applied.
    ''' </summary>
    Function WebRequestGet(ByVal strURL As String, Optional ByVal intRequestTimeout As Integer = 30 * 1000) As String
        'use this to HTTP GET with no parameters. Do not append a question mark at the end of the URL.

        Dim strMsg As New Text.StringBuilder("")

        Dim objResponse As System.Net.WebResponse
        Try
            Dim objWebReq As System.Net.WebRequest = System.Net.WebRequest.Create(strURL)

            objWebReq.Method = "GET"

            objWebReq.Timeout = intRequestTimeout

            objResponse = objWebReq.GetResponse

            Dim myReceiveStream As IO.Stream
            myReceiveStream = objResponse.GetResponseStream
            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")

            Dim myStreamReader As New IO.StreamReader(myReceiveStream, encode)

            Dim read(256) As Char

            ' Read 256 characters to a time and ad the returned characters to the message
            Dim count As Integer = myStreamReader.Read(read, 0, 256)

            Do While count > 0
                Dim str As New [String](read, 0, count)
                strMsg.Append(str)
                count = myStreamReader.Read(read, 0, 256)
            Loop

        Catch ex As Exception
            strMsg.Append("The request URL could not be found or was malformed")
        Finally
            If Not objResponse Is Nothing Then
                objResponse.Close()
            End If
        End Try

        Return strMsg.ToString

    End Function

End Class
