''' <summary>
''' Calls to the EK (Elektra) marketplace: log in, mark an order as being handled, and send its
''' package with the tracking number. The base address is the appSettings key EkBaseUrl of
''' App.config; the user and password are the m_configuration keys EK_USER and EK_PASSWORD.
''' </summary>
Module ModelEK

    ''' <summary>
    ''' Posts body (JSON) to path under the EK base address and returns the response body. Any
    ''' failure, including an HTTP error status, returns the message text instead.
    ''' </summary>
    Private Function _EK_post(path As String, body As String, token As String) As String
        Dim base_url As String = System.Configuration.ConfigurationManager.AppSettings("EkBaseUrl")
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(base_url.TrimEnd("/"c) & path)
            req.Method = "POST"
            req.ContentType = "application/json"
            If token <> "" Then
                req.Headers("Authorization") = "Bearer " & token
            End If
            Dim byteData() As Byte = System.Text.Encoding.UTF8.GetBytes(body)
            ' Length is in UTF-8 bytes: "ñ" is one character but two bytes.
            req.GetRequestStream().Write(byteData, 0, byteData.Length)

            Dim response As System.Net.HttpWebResponse = req.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream)
            Return reader.ReadToEnd()
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Logs in with the stored user and password. Returns the session token that the other two
    ''' calls take as their user, or "" when the login is refused.
    ''' </summary>
    Public Function _EK_login() As String
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'EK_USER';"
        Dim ek_user As String = _execScalar(cmd)
        cmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'EK_PASSWORD';"
        Dim ek_password As String = _execScalar(cmd)

        Dim respuesta As String = _EK_post("/login", Newtonsoft.Json.JsonConvert.SerializeObject(New With {.user = ek_user, .password = ek_password}), "")
        Try
            Dim token = Newtonsoft.Json.Linq.JObject.Parse(respuesta).SelectToken("token")
            If token Is Nothing Then Return ""
            Return token.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Tells EK that the order (by its marketplace reference) is being prepared. Returns the
    ''' response body or the error message.
    ''' </summary>
    Public Function _EK_starthandling(reference_order As String, user As String) As String
        Return _EK_post("/orders/" & Uri.EscapeDataString(reference_order) & "/start-handling", "{}", user)
    End Function

    ''' <summary>
    ''' Sends the order's package with its tracking number. Returns the response body or the error
    ''' message.
    ''' </summary>
    Public Function _EK_sendPackage(reference_order As String, tracking_number As String, user As String) As String
        Return _EK_post("/orders/" & Uri.EscapeDataString(reference_order) & "/invoice", Newtonsoft.Json.JsonConvert.SerializeObject(New With {.type = "Output", .trackingNumber = tracking_number}), user)
    End Function

End Module
