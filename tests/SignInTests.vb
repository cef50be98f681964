''' <summary>
''' Covers the login screen: SignIn types a user and presses Enter in the password box. The tests
''' check the context and menu for the local guest and a server user, and the messages for refused
''' input.
''' </summary>
Public Class SignInTests

    Friend Shared Sub SignIn(ByVal user As String, ByVal password As String)
        _frmIndex.Show()
        _frmIndex.TxtUserName.Text = user
        Enter(_frmIndex.TxtPassword, password)
    End Sub

    <Fact>
    Public Sub GuestSignsInLocallyAndServerUserThroughTheServer()
        Run(Sub()
                SignIn("0000", "0000")
                ' The 0000 guest is signed in locally with user id -1 and no inventory access.
                Assert.Equal(-1, Ctx.UserId)
                Assert.True(_MainMenuFrm.Visible)
                Assert.False(_MainMenuFrm.BtnInventory.Enabled)
                Assert.True(_MainMenuFrm.BtnOptions.Enabled)

                SignIn("ana", "ana123")
                Assert.Equal(1, Ctx.UserId)
                Assert.Equal("ana", Ctx.UserName)
                Assert.True(_MainMenuFrm.BtnInventory.Enabled)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub RefusedPasswordAndEmptyFieldsKeepTheLoginScreen()
        Run(Sub()
                ' Each failing attempt adds one message in order and leaves the login form
                ' showing.
                SignIn("ana", "wrong")
                SignIn("", "ana123")
                SignIn("ana", "")
                Assert.Equal({"Usuario no autorizado!", "Debe ingresar el nombre de usuario", "Debe ingresar la clave"}, Messages)
                Assert.True(_frmIndex.Visible)
            End Sub)
    End Sub
End Class
