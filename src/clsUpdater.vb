''' <summary>
''' Asks a web service whether the running version may continue, should be updated or must stop.
''' UpdateAvailable posts the product version through GetResponse and maps the reply text to an
''' update_result, while GetPage does a plain GET. Both HTTP helpers read the reply in 256-character
''' chunks. On failure they return a string starting with "err: " instead of throwing.
''' </summary>
Public Class clsUpdater
    Private Const WebUpdate As String = "https://downloads.example/s/updates/FIDESC4_updateversion.docx"
    Public UserID As String

    Public Enum update_result
        VersionOk = 0
        StopProgram = 1
        UpdateAvailable = 2
        OtherError = 3
    End Enum


    Public Enum response_result
        Ok = 0
        Invalid = 1
        EmailRegisted = 2
        InvalidBookcode = 3
        OtherError = 4
    End Enum


    ''' <summary>
    ''' Tokens are tested in order, so a reply containing both VERSION_OK and VERSION_UPDATE counts
    ''' as VersionOk. An "err: " string from GetResponse yields OtherError unless its exception
    ''' message happens to include one of the tokens.
    ''' </summary>
    Public Function UpdateAvailable() As update_result
        Dim postdata As String = String.Format("ver={0}", Application.ProductVersion)
        ' Shows the posted version string to the user before the request is sent.
        MsgBox(String.Format("ver={0}", Application.ProductVersion))
        Dim sresp As String = GetResponse(WebUpdate, postdata)
        If sresp.Contains("VERSION_OK") Then
            Return update_result.VersionOk
        ElseIf sresp.Contains("VERSION_STOP") Then
            Return update_result.StopProgram
        ElseIf sresp.Contains("VERSION_UPDATE") Then
            Return update_result.UpdateAvailable
        Else
            Return update_result.OtherError
        End If

    End Function
    ''' <summary>
    ''' Downloads the text at Url with a GET request. Any exception, including a failed connection,
    ''' becomes the returned string "err: " plus its message.
    ''' </summary>
    Private Function GetPage(ByVal Url As String) As String
        Try
            Dim encoding As New System.Text.ASCIIEncoding()
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(Url)
            request.Method = "GET"

            Using response As System.Net.HttpWebResponse = request.GetResponse()


            Dim responseStream As System.IO.Stream = response.GetResponseStream()
            Dim responseReader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
            Dim recvBuffer() As Char = Space(256)
            Dim BytesRead As Integer

            BytesRead = responseReader.Read(recvBuffer, 0, 256)
            Dim responseString As String = ""
            Dim tempString As String
            ' Read returns 0 only at end of stream, so the loop appends each partial chunk until
            ' the body is exhausted.
            Do While BytesRead > 0
                tempString = New String(recvBuffer, 0, BytesRead)
                responseString += tempString
                BytesRead = responseReader.Read(recvBuffer, 0, 256)
            Loop
            responseReader.Close()
            responseStream.Close()
            response.Close()
            Return responseString
            End Using

        Catch ex As Exception
            Return "err: " + ex.Message
        End Try

    End Function

    ''' <summary>
    ''' POSTs postdata to Url with a 10-second timeout and returns the whole reply body. On any
    ''' exception, including a timeout, it returns "err: " plus the message.
    ''' </summary>
    Private Function GetResponse(ByVal Url As String, ByVal postdata As String) As String
        Try
            Dim encoding As New System.Text.ASCIIEncoding()

            ' ASCIIEncoding replaces characters outside ASCII with '?', so the body is exact only
            ' for ASCII postdata such as the version string.
            Dim postBuffer As Byte() = encoding.GetBytes(postdata)
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(Url)
            request.Timeout = 10000
            request.Method = "POST"
            request.ContentType = "application/ms-word"
            ' ContentLength must be set before GetRequestStream is called, and it matches the byte
            ' count written next.
            request.ContentLength = postBuffer.Length

            Dim requestStream As System.IO.Stream = request.GetRequestStream()
            requestStream.Write(postBuffer, 0, postBuffer.Length)
            requestStream.Close()

            Using response As System.Net.HttpWebResponse = request.GetResponse()


            Dim responseStream As System.IO.Stream = response.GetResponseStream()
            Dim responseReader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
            Dim recvBuffer() As Char = Space(256)
            Dim BytesRead As Integer

            BytesRead = responseReader.Read(recvBuffer, 0, 256)
            Dim responseString As String = ""
            Dim tempString As String
            Do While BytesRead > 0
                tempString = New String(recvBuffer, 0, BytesRead)
                responseString += tempString
                BytesRead = responseReader.Read(recvBuffer, 0, 256)
            Loop
            responseReader.Close()
            responseStream.Close()
            response.Close()
            Return responseString
            End Using

        Catch ex As Exception
            Return "err: " + ex.Message
        End Try

    End Function
End Class
