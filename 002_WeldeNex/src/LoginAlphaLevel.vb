''' <summary>
''' Supervisor (alpha) login. The result goes to MDIParent1.AlphaLevelLBL through
''' ModelUser._alphalogin: the supervisor's user_id, or "0" when refused or closed without
''' accepting.
''' </summary>
Public Class LoginAlphaLevel

    Private Sub LoginAlphaLevel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Closing the dialog without Aceptar leaves the caller with "0" (not authorized).
        MDIParent1.AlphaLevelLBL.Text = "0"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ModelUser._alphalogin(EmailTxt.Text, PasswordTxt.Text)
        Me.Dispose()
    End Sub
End Class
