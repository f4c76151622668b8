Imports WeldeNex

Public Class LoginTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    <Fact>
    Public Sub LoginShowsTheMenusOfTheUsersFlags()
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
        CloseProgram()
        main = StartProgram("ventas@test.local", "")
        Assert.Equal({"Escriba su correo y su contraseña"}, Ui.Messages)
        Assert.False(main.MenuStrip.Visible)
    End Sub

    <Fact>
    Public Sub MenuOpensScreensAsChildren()
        Db.AddUser("admin@test.local", "admin")
        Dim main = StartProgram("admin@test.local", "admin")
        Dim child = OpenMenu(main.MerchantVersionMenuItem)
        Assert.IsType(Of MerchantVersion)(child)
        Assert.Same(main, child.MdiParent)
    End Sub

    <Theory>
    <InlineData("Cable USB *482 -> CU-01", "482")>
    <InlineData("482", "482")>
    <InlineData("SKU-9 *17", "17")>
    Public Sub ScrapBetweenTakesTheIdBetweenTheMarkers(text As String, expected As String)
        Assert.Equal(expected, ModelMain._ScrapBetween(text, "*", " -"))
    End Sub
End Class
