Imports System.Configuration
Imports MySql.Data.MySqlClient

''' <summary>
''' The program's database access. Every read and write goes through one connection per database,
''' so that LAST_INSERT_ID() read in a separate command sees the insert made just before it.
''' The connection strings are the settings "merchantdao" and "merchantmx" of App.config.
''' </summary>
Public Module ModelMain
    Public ConnectionString As String = ConfigurationManager.ConnectionStrings("merchantdao")?.ConnectionString
    Public ConnectionStringMX As String = ConfigurationManager.ConnectionStrings("merchantmx")?.ConnectionString
    Private conn As MySqlConnection
    Private connMX As MySqlConnection

    Private Function _Open(ByRef connection As MySqlConnection, ByVal connString As String) As MySqlConnection
        If connection Is Nothing OrElse connection.ConnectionString <> connString Then
            If connection IsNot Nothing Then connection.Dispose()
            connection = New MySqlConnection(connString)
        End If
        If connection.State <> ConnectionState.Open Then
            connection.Close()
            connection.Open()
        End If
        Return connection
    End Function

    Public Function _GetDataSet(ByVal cmd As MySqlCommand, ByVal tableName As String) As DataSet
        cmd.Connection = _Open(conn, ConnectionString)
        Dim ds As New DataSet
        Using da As New MySqlDataAdapter(cmd)
            da.Fill(ds, tableName)
        End Using
        Return ds
    End Function

    Public Function _InsertUpdateData(ByVal cmd As MySqlCommand) As Boolean
        Try
            cmd.Connection = _Open(conn, ConnectionString)
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    Public Function _execScalar(ByVal cmd As MySqlCommand) As Object
        cmd.Connection = _Open(conn, ConnectionString)
        Return cmd.ExecuteScalar()
    End Function

    Public Function _GetDataSetMX(ByVal cmd As MySqlCommand, ByVal tableName As String) As DataSet
        cmd.Connection = _Open(connMX, ConnectionStringMX)
        Dim ds As New DataSet
        Using da As New MySqlDataAdapter(cmd)
            da.Fill(ds, tableName)
        End Using
        Return ds
    End Function

    Public Sub _CallSPMerchMX(ByVal cmd As MySqlCommand)
        cmd.Connection = _Open(connMX, ConnectionStringMX)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The text between the first "from" and the next "to" after it. Without "from" it starts at the
    ''' beginning, without "to" it runs to the end, so a bare id typed by hand comes back as it is.
    ''' </summary>
    Public Function _ScrapBetween(ByVal text As String, ByVal from As String, ByVal [to] As String) As String
        Dim start As Integer = text.IndexOf(from)
        start = If(start < 0, 0, start + from.Length)
        Dim finish As Integer = text.IndexOf([to], start)
        If finish < 0 Then finish = text.Length
        Return text.Substring(start, finish - start)
    End Function
End Module
