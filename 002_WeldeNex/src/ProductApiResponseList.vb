' Handles the base Load event with a handler whose body holds no statements.
Imports MySql.Data.MySqlClient
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Public Class ProductApiResponseList
    Private Sub ProductApiResponseList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
