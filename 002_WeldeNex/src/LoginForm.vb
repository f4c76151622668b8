''' <summary>
''' Collects an email and password and checks them through ModelUser._login, where 0 means refused;
''' only a nonzero result ends the dialog with OK, which MDIParent1 needs at startup, while Cancel
''' ends it with Cancel.
''' </summary>
Public Class LoginForm

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        If EmailTxt.Text.Trim = "" Or PasswordTxt.Text = "" Then
            MsgBox("Escriba su correo y su contraseña", vbInformation, "Aviso")
            Exit Sub
        End If
        If ModelUser._login(EmailTxt.Text.Trim, PasswordTxt.Text) = 0 Then
            MsgBox("Usuario o contraseña incorrectos", vbInformation, "Aviso")
            PasswordTxt.Text = ""
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
