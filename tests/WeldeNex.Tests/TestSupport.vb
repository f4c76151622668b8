Imports System.Reflection
Imports System.Text.RegularExpressions
Imports WeldeNex

''' <summary>
''' What the tests share: the test database (the server that test.sh starts, port from DB_PORT),
''' the program started as a user runs it (login dialog answered, MDIParent1 shown), and the
''' answers to message boxes and dialogs that the screens open while a test drives them.
''' </summary>
Public Module Db
    Sub New()
        Dim port = Environment.GetEnvironmentVariable("DB_PORT")
        If Not String.IsNullOrEmpty(port) Then
            ModelMain.ConnectionString = Regex.Replace(ModelMain.ConnectionString, "port=\d+", "port=" & port)
            ModelMain.ConnectionStringMX = Regex.Replace(ModelMain.ConnectionStringMX, "port=\d+", "port=" & port)
        End If
    End Sub

    Private Function Command(sql As String, args() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, New MySqlConnection(ModelMain.ConnectionString))
        For i = 0 To args.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, args(i))
        Next
        cmd.Connection.Open()
        Return cmd
    End Function

    ''' <summary>Runs a statement with @p0, @p1 … bound to args; returns LAST_INSERT_ID().</summary>
    Public Function Exec(sql As String, ParamArray args() As Object) As Long
        Using cmd = Command(sql, args)
            cmd.ExecuteNonQuery()
            Dim id = cmd.LastInsertedId
            cmd.Connection.Close()
            Return id
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Using cmd = Command(sql, args)
            Dim value = cmd.ExecuteScalar()
            cmd.Connection.Close()
            Return value
        End Using
    End Function

    Public Function Table(sql As String, ParamArray args() As Object) As DataTable
        Using cmd = Command(sql, args)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            cmd.Connection.Close()
            Return dt
        End Using
    End Function

    ''' <summary>Adds a user with the given password and menu flags (1 = shown); returns its id.</summary>
    Public Function AddUser(email As String, password As String, Optional flags As String = "menu_quotation=1, menu_purchase=1, menu_container=1, menu_warehouse=1, menu_payment=1") As Integer
        Exec("DELETE FROM `user` WHERE email = @p0", email)
        Dim id = Exec("INSERT INTO `user` (email, pass, user_name) VALUES (@p0, MD5(@p1), @p0)", email, password)
        If flags <> "" Then Exec("UPDATE `user` SET " & flags & " WHERE user_id = @p0", id)
        Return id
    End Function
End Module

Public Module Ui
    ''' <summary>Texts of the message boxes shown since the last Reset, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers to the next message boxes (OK/Yes when empty).</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>What to do with the next dialogs that are not message boxes, in order.</summary>
    Public ReadOnly Dialogs As New Queue(Of Action(Of Form))
    ''' <summary>Dialogs that were answered, by type name, in order.</summary>
    Public ReadOnly Seen As New List(Of String)

    <ThreadStatic> Private timer As Timer
    Private handled As New HashSet(Of Form)

    Public Sub Reset()
        Messages.Clear() : Answers.Clear() : Dialogs.Clear() : Seen.Clear()
        If timer Is Nothing Then
            timer = New Timer With {.Interval = 30}
            AddHandler timer.Tick, AddressOf Tick
            timer.Start()
        End If
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        ' A dialog that was closed without being disposed is answered again when it is shown again.
        handled.RemoveWhere(Function(d) d.IsDisposed OrElse Not d.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse handled.Contains(f) OrElse Not f.Visible Then Continue For
            handled.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), f.Text))
                Dim answer = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.None)
                If answer = DialogResult.None Then answer = If(f.Controls.OfType(Of Button).Any(Function(b) b.DialogResult = DialogResult.Yes), DialogResult.Yes, DialogResult.OK)
                f.DialogResult = answer
            Else
                Seen.Add(f.GetType().Name)
                ' Run after this tick: what the handler opens in turn is answered by later ticks.
                Dim handler = If(Dialogs.Count > 0, Dialogs.Dequeue(), Sub(d As Form) d.Close())
                f.BeginInvoke(handler, f)
            End If
        Next
    End Sub

    ''' <summary>Lets the screens process their pending events for a moment.</summary>
    Public Sub Pump(Optional ms As Integer = 100)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Application.RaiseIdle(EventArgs.Empty)
            Threading.Thread.Sleep(5)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>
    ''' Starts the program as a user does: shows MDIParent1, which asks for the login, and answers
    ''' the login dialog with the given e-mail and password.
    ''' </summary>
    Public Function StartProgram(email As String, password As String) As MDIParent1
        Reset()
        Dialogs.Enqueue(Sub(f)
                            Dim login = DirectCast(f, LoginForm)
                            login.EmailTxt.Text = email
                            login.PasswordTxt.Text = password
                            login.OK.PerformClick()
                            If login.Visible Then login.Cancel.PerformClick()
                        End Sub)
        Dim main = Global.WeldeNex.My.MyProject.Forms.MDIParent1
        main.Show()
        Pump(300)
        Return main
    End Function

    ''' <summary>Clicks a menu item of the program and returns the screen it opened.</summary>
    Public Function OpenMenu(item As ToolStripMenuItem) As Form
        item.PerformClick()
        Pump()
        Return Global.WeldeNex.My.MyProject.Forms.MDIParent1.ActiveMdiChild
    End Function

    ''' <summary>Closes the program's windows so the next test starts anew.</summary>
    Public Sub CloseProgram()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' Screens that were shown as dialogs and closed stay as default instances: dispose them
        ' here too (Mono's finalizer cannot dispose a form whose owner is gone).
        Dim forms = Global.WeldeNex.My.MyProject.Forms
        For Each field In forms.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            Dim f = TryCast(field.GetValue(forms), Form)
            If f IsNot Nothing Then
                f.Dispose()
                field.SetValue(forms, Nothing)
            End If
        Next
        handled.Clear()
        Pump(50)
    End Sub
End Module
