''' <summary>
''' The screens' "Exportar" folder. On the original PCs it was C:\MerchantExportRALVENOR; the folder is
''' the setting ExportDir (App.config appSettings) when there is one, and the screen's sub-folder goes
''' under it.
''' </summary>
Module ExportFolder

    Public Function _ExportPath(ByVal windowsPath As String) As String
        Dim dir As String = System.Configuration.ConfigurationManager.AppSettings("ExportDir")
        If String.IsNullOrEmpty(dir) Then Return windowsPath
        Return dir & windowsPath.Substring("C:\MerchantExportRALVENOR".Length).Replace("\", IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Opens the folder in the desktop's file browser (xdg-open on Linux); where there is none, the
    ''' files are just left in the folder.
    ''' </summary>
    Public Sub _OpenFolder(ByVal dir As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & dir & """") Else Process.Start(dir)
        Catch ex As System.ComponentModel.Win32Exception
        End Try
    End Sub

End Module
