Imports MySql.Data.MySqlClient

Module ModelUser
    ''' <summary>
    ''' Public module-level storage for the rows read by the most recent _login call, so other code
    ''' can read the signed-in user's columns. Each call overwrites it, even when no row matches.
    ''' </summary>
    Public ds_userinfo As DataSet
    ''' <summary>
    ''' Compares the password with the stored pass by hashing it with MySQL's MD5 on the server. On
    ''' a match it copies the user's id and email into MDIParent1 labels and shows each menu only
    ''' when its flag column equals 1. The return type is Integer, so Return True becomes -1 and
    ''' False becomes 0. Callers therefore see 0 for no match or any exception, and nonzero for
    ''' success.
    ''' </summary>
    Public Function _login(ByVal email As String, password As String) As Integer
        Dim command As New MySqlCommand

        Try
            command.CommandText = "SELECT u.* FROM merchantdao.`user` u WHERE u.email = @email AND u.pass = MD5(@password)"
            command.Parameters.AddWithValue("@email", email)
            command.Parameters.AddWithValue("@password", password)
            ds_userinfo = _GetDataSet(command, "userinfo")
            Dim rowCount = ds_userinfo.Tables(0).Rows.Count
            ' With no matching row it returns before touching the form, so the labels and menus
            ' keep their earlier state.
            If rowCount <= 0 Then
                Return 0
            End If

            'setting usr id label
            MDIParent1.UserID_lbl.Text = ds_userinfo.Tables(0).Rows(0).Item("user_id")
            MDIParent1.UserEmail_lbl.Text = ds_userinfo.Tables(0).Rows(0).Item("email")
            If ds_userinfo.Tables(0).Rows(0).Item("menu_quotation") = 1 Then
                MDIParent1.quotationMenuItem.Visible = True
            Else
                MDIParent1.quotationMenuItem.Visible = False
            End If
            If ds_userinfo.Tables(0).Rows(0).Item("menu_purchase") = 1 Then
                MDIParent1.ComprasMenuItem.Visible = True
            Else
                MDIParent1.ComprasMenuItem.Visible = False
            End If
            If ds_userinfo.Tables(0).Rows(0).Item("menu_container") = 1 Then
                MDIParent1.ContenedoresToolStripMenuItem.Visible = True
            Else
                MDIParent1.ContenedoresToolStripMenuItem.Visible = False
            End If
            If ds_userinfo.Tables(0).Rows(0).Item("menu_warehouse") = 1 Then
                MDIParent1.AlmacenToolStripMenuItem.Visible = True
            Else
                MDIParent1.AlmacenToolStripMenuItem.Visible = False
            End If
            If ds_userinfo.Tables(0).Rows(0).Item("menu_payment") = 1 Then
                MDIParent1.PaymentMenuItem.Visible = True
            Else
                MDIParent1.PaymentMenuItem.Visible = False
            End If
            ' The menu strip is shown only after every menu flag has been applied.
            MDIParent1.MenuStrip.Visible = True

            Return True
        Catch ex As Exception
            ' Any failure, such as a missing flag column or a connection error, is shown to the
            ' user and reported as 0.
            MsgBox(ex.Message, vbCritical, "Error")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs the same credential check with the added condition alpha = 1. It writes the user's id,
    ''' or "0" when nothing matches, into MDIParent1.AlphaLevelLBL. It returns True (-1) whenever
    ''' the query runs, whether or not the user qualifies, so the label is where the outcome is
    ''' found.
    ''' </summary>
    Public Function _alphalogin(ByVal email As String, password As String) As Integer
        Dim command As New MySqlCommand

        Try
            command.CommandText = "SELECT * FROM user WHERE email = @email AND pass = MD5(@password) AND alpha = 1"
            command.Parameters.AddWithValue("@email", email)
            command.Parameters.AddWithValue("@password", password)
            Dim ds_alphainfo As DataSet = _GetDataSet(command, "userinfo")
            Dim rowCount = ds_alphainfo.Tables(0).Rows.Count
            If rowCount <= 0 Then
                MsgBox("Lo siento muchacho, necesitas ser un alfa", vbInformation, "Aviso")
                MDIParent1.AlphaLevelLBL.Text = "0"
            Else
                MDIParent1.AlphaLevelLBL.Text = ds_alphainfo.Tables(0).Rows(0).Item("user_id")
            End If


            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
