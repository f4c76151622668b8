Imports System.IO
Imports MySql.Data.MySqlClient

Public Class MerchantVersion
    Private Sub MerchantVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd = New MySqlCommand
        Dim versionStr = Application.ProductVersion
        VersionLBL.Text = versionStr
        cmd.CommandText = "SELECT `value` FROM m_configuration WHERE `name` = @name;"
        cmd.Parameters.AddWithValue("@name", "version" & versionStr)
        ' The single value found is shown in VersionTxt, next to the raw version in VersionLBL.
        Dim mismov As String = ModelMain._execScalar(cmd)
        VersionTxt.Text = mismov
    End Sub

    Private Sub btnActualizar_Click_1(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim updaterstart As New Process
        ' Resolved from the program's own folder, not the current working directory.
        updaterstart.StartInfo = New ProcessStartInfo(Path.Combine(Application.StartupPath, "updater.exe"))
        ' Start returns without waiting for the updater, so this form keeps running alongside it.
        updaterstart.Start()
    End Sub
End Class
