Imports WeldeNex

Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' Runs after every test, so each test begins from its own StartProgram and nothing stays open
    ''' when an assertion fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    <Fact>
    Public Sub LoginShowsTheMenusOfTheUsersFlags()
        ' The flags string grants only the purchase and warehouse menus. The asserts below check
        ' that ComprasMenuItem and AlmacenToolStripMenuItem show, while quotationMenuItem,
        ' ContenedoresToolStripMenuItem and PaymentMenuItem stay hidden.
        Dim id = Db.AddUser("ventas@test.local", "secreto", "menu_purchase=1, menu_warehouse=1")
        Dim main = StartProgram("ventas@test.local", "secreto")
        Assert.True(main.Visible)
        Assert.True(main.MenuStrip.Visible)
        Assert.Equal(CStr(id), main.UserID_lbl.Text)
        Assert.Equal("ventas@test.local", main.UserEmail_lbl.Text)
        Assert.True(main.ComprasMenuItem.Visible)
        Assert.True(main.AlmacenToolStripMenuItem.Visible)
        Assert.False(main.quotationMenuItem.Visible)
        Assert.False(main.ContenedoresToolStripMenuItem.Visible)
        Assert.False(main.PaymentMenuItem.Visible)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub WrongPasswordOrEmptyFieldIsRefused()
        Db.AddUser("ventas@test.local", "secreto")
        Dim main = StartProgram("ventas@test.local", "otra")
        Assert.Equal({"Usuario o contraseña incorrectos"}, Ui.Messages)
        Assert.False(main.MenuStrip.Visible)
        ' Ends the refused session, so the empty-password attempt runs against a newly started
        ' program.
        CloseProgram()
        main = StartProgram("ventas@test.local", "")
        Assert.Equal({"Escriba su correo y su contraseña"}, Ui.Messages)
        Assert.False(main.MenuStrip.Visible)
    End Sub

    <Fact>
    Public Sub MenuOpensEveryScreenAsAChild()
        Db.AddUser("admin@test.local", "admin")
        Dim main = StartProgram("admin@test.local", "admin")
        Dim failures As New List(Of String)
        ' Walks each top-level menu and every item in its drop-down. Failures are collected rather
        ' than asserted one at a time, so a single run reports every broken item.
        For Each area As ToolStripMenuItem In main.MenuStrip.Items
            For Each item As ToolStripMenuItem In area.DropDownItems
                ' Cleared for each item, so any message counted below came from opening that item
                ' alone.
                Ui.Messages.Clear()
                Dim child = OpenMenu(item)
                ' An item passes only if three things hold: it opened a form, its name begins with
                ' that form's type name, and the form's MdiParent is the main window. For example,
                ' MOCreateMenuItem must open an MOCreate.
                If child Is Nothing OrElse Not item.Name.StartsWith(child.GetType().Name) OrElse child.MdiParent IsNot main Then
                    failures.Add(item.Name & ": no child")
                ElseIf Ui.Messages.Count > 0 Then
                    failures.Add(item.Name & ": " & String.Join(" | ", Ui.Messages))
                End If
                If child IsNot Nothing Then child.Close()
            Next
        Next
        Assert.Empty(failures)
    End Sub

    <Theory>
    <InlineData("Cable USB *482 -> CU-01", "482")>
    <InlineData("482", "482")>
    <InlineData("SKU-9 *17", "17")>
    Public Sub ScrapBetweenTakesTheIdBetweenTheMarkers(text As String, expected As String)
        ' Traced from the cases: in "SKU-9 *17" no " -" follows the star, yet "17" comes back. In
        ' "482" neither marker appears, and the whole text is returned.
        Assert.Equal(expected, ModelMain._ScrapBetween(text, "*", " -"))
    End Sub
End Class
