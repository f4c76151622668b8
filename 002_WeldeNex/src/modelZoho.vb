' Wraps the Zoho Creator REST API for searching, adding and updating records, using an OAuth token
' kept in the m_configuration table. Each request method reads the stored token through
' _getZohoToken and sends it in a "Zoho-oauthtoken" Authorization header. _RefreshZohoToken
' fetches a new token and writes it back to that same row. _SearchInZohoForms relies on this when
' it retries after a code 1030 reply. Failures come back as return values rather than exceptions:
' "0" for the string-returning methods and False for the Boolean ones.
Imports System.Net
Imports Newtonsoft.Json.Linq
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json

Module ModelZoho
    ''' <summary>
    ''' Set only while _SearchInZohoForms is inside its single retry, so a second 1030 reply during
    ''' that retry returns "0" instead of recursing again; being module-level, it is shared by every
    ''' caller.
    ''' </summary>
    Private _searchRetrying As Boolean = False
    ''' <summary>
    ''' Returns whatever _execScalar yields for the ZOHO_APITOKEN row; the refresh method updates
    ''' this same row, so the next call here sees the new token.
    ''' </summary>
    Public Function _getZohoToken() As String
        Dim sqlCmd As New MySqlCommand
        Dim zoho_token As String

        sqlCmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'ZOHO_APITOKEN';"
        zoho_token = _execScalar(sqlCmd)

        Return zoho_token
    End Function

    ''' <summary>
    ''' Posts to the endpoint stored under ENDPOINT_ZOHO_REFRESHTOKEN and on success stores and
    ''' returns the new access_token; any failure, including an HTTP error status that makes
    ''' GetResponse throw, returns "0".
    ''' </summary>
    Public Function _RefreshZohoToken() As String
        Dim sqlCmd As New MySqlCommand
        Dim newToken As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim address As String
        Dim urlParameters As String

        sqlCmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'ENDPOINT_ZOHO_REFRESHTOKEN';"
        address = _execScalar(sqlCmd)

        ' Create the web request  
        request = DirectCast(WebRequest.Create(address), HttpWebRequest)

        ' Set type to POST  
        request.Accept = "application/json"
        request.ContentType = "application/x-www-form-urlencoded"
        request.Method = "POST"

        ' The body is empty, so the request carries only what the stored endpoint address itself
        ' contains.
        urlParameters = ""

        Try
            ' Create a byte array of the data we want to send  
            Dim byteData = UTF8Encoding.UTF8.GetBytes(urlParameters)

            ' Write the data to the request stream  
            Using reqStream As Stream = request.GetRequestStream()
                reqStream.Write(byteData, 0, Encoding.UTF8.GetByteCount(urlParameters))
            End Using

            ' Get response  
            response = DirectCast(request.GetResponse(), HttpWebResponse)

            ' Get the response stream into a reader  
            reader = New StreamReader(response.GetResponseStream())

            ' Read the whole contents and return as a string  
            Dim resultStr = reader.ReadToEnd()
            Dim resultJson As JObject = JObject.Parse(resultStr)

            ' Only a reply whose access_token passes this length check is saved; otherwise the
            ' stored token is left unchanged and "0" is returned.
            If Len(resultJson.SelectToken("access_token")) > 5 Then
                sqlCmd.CommandText = "UPDATE m_configuration SET `value` = @token WHERE `name` = 'ZOHO_APITOKEN'"
                sqlCmd.Parameters.AddWithValue("@token", resultJson.SelectToken("access_token").ToString)
                _InsertUpdateData(sqlCmd)
                newToken = CStr(resultJson.SelectToken("access_token"))

                Return newToken
            Else
                Return "0"
            End If
        Catch ex As Exception
            Return "0"
        Finally
            If response IsNot Nothing Then response.Close()
        End Try
    End Function

    Public Function _SearchInZohoForms(ByVal zoho_creator_app_name As String, ByVal zoho_creator_form_name As String, ByVal zoho_search_params As String) As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim address As String
        Dim _token As String
        Dim result As String

        ' Parts are concatenated without encoding, so callers pass an already-formed query string;
        ' for example app "A", form "F" and params "x=1" give
        ' {ZohoCreatorUrl}/api/v2/calrolin/A/report/F?x=1.
        address = System.Configuration.ConfigurationManager.AppSettings("ZohoCreatorUrl") & "/api/v2/calrolin/" & zoho_creator_app_name & "/report/" & zoho_creator_form_name & "?" & zoho_search_params

        _token = _getZohoToken()

        ' Create the web request  
        request = DirectCast(WebRequest.Create(address), HttpWebRequest)

        ' Set type to GET  
        request.ContentType = "application/json"
        request.Headers("Authorization") = "Zoho-oauthtoken " & _token
        request.Method = "GET"

        result = ""
        Try
            ' Get response  
            response = DirectCast(request.GetResponse(), HttpWebResponse)

            ' Get the response stream into a reader  
            reader = New StreamReader(response.GetResponseStream())

            ' Read the whole contents and return as a string  
            Dim resultStr = reader.ReadToEnd()
            Dim resultJson As JObject = JObject.Parse(resultStr)

            ' Code 1030 in the reply body triggers one refresh and retry, and the retry reads the
            ' new token from the database through _getZohoToken. A reply with an HTTP error status
            ' never reaches this check, because GetResponse throws and the Catch returns "0".
            If CStr(resultJson.SelectToken("code")) = "1030" Then
                If Not _searchRetrying AndAlso _RefreshZohoToken() <> "0" Then
                    _searchRetrying = True
                    Try
                        ' The recursive call runs while this call's response is still open; the
                        ' outer Finally closes it after the retry returns.
                        Return _SearchInZohoForms(zoho_creator_app_name, zoho_creator_form_name, zoho_search_params)
                    Finally
                        ' Clearing the flag in Finally lets the next independent search retry
                        ' again, even if the retried call threw.
                        _searchRetrying = False
                    End Try
                End If
                ' Reached when a retry is already under way or the refresh returned "0", so the
                ' caller sees the same failure marker as for other errors.
                Return "0"
            Else
                Return resultStr
            End If
        Catch ex As Exception
            Return "0"
        Finally
            If response IsNot Nothing Then response.Close()
        End Try
    End Function

    Public Function _UpdateZohoRecord(ByVal zoho_creator_app_name As String, ByVal zoho_creator_form_name As String, ByVal IDParam As String, ByVal strParams As String) As Boolean
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim address As String
        Dim _token As String

        ' The record ID is appended as a path segment under /report/, and strParams is sent as the
        ' JSON body of the PATCH.
        address = System.Configuration.ConfigurationManager.AppSettings("ZohoCreatorUrl") & "/api/v2/calrolin/" & zoho_creator_app_name & "/report/" & zoho_creator_form_name & "/" & IDParam

        _token = _getZohoToken()

        ' Create the web request  
        request = DirectCast(WebRequest.Create(address), HttpWebRequest)

        ' Set type to PATCH  
        request.ContentType = "application/json"
        request.Headers("Authorization") = "Zoho-oauthtoken " & _token
        request.Method = "PATCH"

        Try
            ' Create a byte array of the data we want to send  
            Dim byteData As Byte() = UTF8Encoding.UTF8.GetBytes(strParams)

            ' Write the data to the request stream  
            Using reqStream As Stream = request.GetRequestStream()
                reqStream.Write(byteData, 0, Encoding.UTF8.GetByteCount(strParams))
            End Using

            ' Get response  
            response = DirectCast(request.GetResponse(), HttpWebResponse)

            ' Get the response stream into a reader  
            reader = New StreamReader(response.GetResponseStream())

            ' Read the whole contents and return as a string  
            Dim resultStr = reader.ReadToEnd()
            ' Every reply waits two seconds before parsing, so each call that gets a response
            ' takes at least that long.
            System.Threading.Thread.Sleep(2000)
            Dim resultJson As JObject = JObject.Parse(resultStr)

            ' Only code 3000 in the reply body counts as success; any other code, a body without a
            ' code, or unparsable JSON (which throws into the Catch) gives False.
            If CStr(resultJson.SelectToken("code")) = "3000" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        Finally
            If response IsNot Nothing Then response.Close()
        End Try
    End Function

    Public Function _AddZohoRecord(ByVal zoho_creator_app_name As String, ByVal zoho_creator_form_name As String, ByVal strParams As String) As Boolean
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim address As String
        Dim _token As String

        ' Adding posts to /form/ rather than /report/, with strParams as the JSON body; unlike the
        ' search method, neither this method nor the update refreshes the token on a 1030 reply.
        address = System.Configuration.ConfigurationManager.AppSettings("ZohoCreatorUrl") & "/api/v2/calrolin/" & zoho_creator_app_name & "/form/" & zoho_creator_form_name

        _token = _getZohoToken()

        ' Create the web request  
        request = DirectCast(WebRequest.Create(address), HttpWebRequest)

        ' Set type to POST  
        request.ContentType = "application/json"
        request.Headers("Authorization") = "Zoho-oauthtoken " & _token
        request.Method = "POST"

        Try
            ' Create a byte array of the data we want to send  
            Dim byteData As Byte() = UTF8Encoding.UTF8.GetBytes(strParams)

            ' Write the data to the request stream  
            Using reqStream As Stream = request.GetRequestStream()
                reqStream.Write(byteData, 0, Encoding.UTF8.GetByteCount(strParams))
            End Using

            ' Get response  
            response = DirectCast(request.GetResponse(), HttpWebResponse)

            ' Get the response stream into a reader  
            reader = New StreamReader(response.GetResponseStream())

            ' Read the whole contents and return as a string  
            Dim resultStr = reader.ReadToEnd()
            System.Threading.Thread.Sleep(2000)
            Dim resultJson As JObject = JObject.Parse(resultStr)

            ' As in the update method, the reply is parsed only after the two-second wait, and
            ' code 3000 is the only success value; HTTP or parse failures also return False.
            If CStr(resultJson.SelectToken("code")) = "3000" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        Finally
            If response IsNot Nothing Then response.Close()
        End Try
    End Function


End Module
