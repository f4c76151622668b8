''' <summary>
''' Posts the given string as a JSON body to the quotations endpoint of the API whose base URL is in
''' the application settings, and returns the response body as text; any failure is rethrown to the
''' caller.
''' </summary>
Module ModelSrEnvios
    Public Function _getSrEnviosQuote(strParams) As Object
        ' The base URL is read from the SrEnviosApiUrl setting on each call, with "/v1/quotations"
        ' appended as is.
        Dim req As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("SrEnviosApiUrl") & "/v1/quotations")

        req.Headers("Authorization") = "Bearer YOUR_API_TOKEN"
        req.Headers("cache-control") = "no-cache"
        req.Method = "POST"
        req.ContentType = "application/json"
        Try
            Using myStream As IO.Stream = req.GetRequestStream
                Dim byteData() As Byte = System.Text.Encoding.UTF8.GetBytes(strParams)
                ' GetByteCount returns the same length as the array from GetBytes, so the whole
                ' body is written.
                myStream.Write(byteData, 0, System.Text.Encoding.UTF8.GetByteCount(strParams))
            End Using

            Using response As System.Net.HttpWebResponse = req.GetResponse()
                Using reader As New IO.StreamReader(response.GetResponseStream)
                    ' The body is returned as text without parsing.
                    Dim respuesta As String = reader.ReadToEnd()
                    Return respuesta
                End Using
            End Using
        Catch ex As Exception
            ' Any failure, including an HTTP error status, goes on to the caller, which shows it.
            Throw
        End Try

    End Function

End Module
