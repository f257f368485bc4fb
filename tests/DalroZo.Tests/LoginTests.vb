Imports BGA_cry

''' <summary>Login: the EULA acceptance and the users of User.lic.</summary>
Public Class LoginTests

    Private Shared Function Acceptance() As String
        ' The acceptance file sits in the user's app-data folder and carries the program version
        ' in its name, so each version has its own acceptance.
        Return Application.UserAppDataPath & "\" & "Acceptance_license_Rev" & DalroZo.My.MyProject.Application.Info.Version.ToString & ".dat"
    End Function

    Private Shared Sub WriteUsers(ParamArray userPass() As String)
        Dim key = DalroZo.My.MySettings.Default.BGA_CryptoKEY
        ' Each argument is encrypted on its own with the settings key and written as one line. The
        ' arguments alternate user name and password, in the order given.
        File.WriteAllLines(Path.Combine(ExeDir(), "User.lic"), userPass.Select(Function(x) BGA_Crypto.Encrypt(x, key)))
    End Sub

    <Fact>
    Public Sub EULA_not_accepted_disables_the_login_until_it_is_accepted()
        Ui.Start()
        ExeDir()
        ' With no acceptance file, the login form starts with the EULA not accepted.
        File.Delete(Acceptance())
        Dim f As New DalroZo.Login
        f.Show()
        Assert.False(f.User.Enabled)
        Assert.False(f.OK.Enabled)

        ' Button2 accepts the EULA. It enables user entry and OK, and writes the acceptance file,
        ' whose text begins with the EULA title.
        f.Button2.PerformClick()

        Assert.True(f.User.Enabled)
        Assert.True(f.OK.Enabled)
        Assert.StartsWith("Acceptance LICENSE - EULA", File.ReadAllText(Acceptance()))
        CloseAll()
    End Sub

    <Fact>
    Public Sub A_user_of_User_lic_opens_the_main_window_and_a_wrong_password_does_not()
        Ui.Start()
        ' Writes two users: USERB with secretB, and ADMIN with secretA.
        WriteUsers("USERB", "secretB", "ADMIN", "secretA")

        Dim f As New DalroZo.Login
        f.Show()
        ' The EULA is accepted once here. The later Login forms in this test do not click Button2
        ' again.
        f.Button2.PerformClick()
        f.User.Text = "ADMIN"
        f.Pass.Text = "wrong"
        f.OK.PerformClick()
        ' With a wrong password the login form stays open, shows its message, and opens no main
        ' window.
        Assert.False(f.IsDisposed)
        Assert.Contains("Login: User name or password not valid.", Messages)
        Assert.Null(OpenForm(Of DalroZo.MDIParent1)())

        f = New DalroZo.Login
        f.Show()
        ' ADMIN with an empty password is also refused.
        f.User.Text = "ADMIN"
        f.OK.PerformClick()
        Assert.Null(OpenForm(Of DalroZo.MDIParent1)())

        f = New DalroZo.Login
        f.Show()
        f.User.Text = "ADMIN"
        f.Pass.Text = "secretA"
        f.OK.PerformClick()
        Dim main = OpenForm(Of DalroZo.MDIParent1)()
        Assert.NotNull(main)
        Assert.Equal("ADMIN", main.ToolStripStatusLabel3.Text)
        ' ADMIN's main window shows six ribbon tabs.
        Assert.Equal(6, main.C1Ribbon1.Tabs.Count)
        CloseAll()
    End Sub

End Class

''' <summary>Users management (MDIParent1's RibbonButton61) writes the users that Login accepts.</summary>
Public Class UsersManagementTests

    <Fact>
    Public Sub Users_added_and_removed_in_Users_management_are_the_ones_Login_accepts()
        Ui.Start()
        ' Starts with no User.lic, so only the users saved below exist.
        File.Delete(Path.Combine(ExeDir(), "User.lic"))
        Dim main = DalroZo.My.MyProject.Forms.MDIParent1
        main.Show()
        ' The edits run from a timer that waits for the management form, since that form opens
        ' from within the Click call below. The timer stops itself once it has acted.
        Dim edit As New Timer With {.Interval = 100}
        AddHandler edit.Tick, Sub()
                                  Dim f = OpenForm(Of DalroZo.BGA_UsersMANAGEMENT)()
                                  If f Is Nothing Then Exit Sub
                                  edit.Stop()
                                  f.Utenti.Rows.Add("ANNA", "a1")
                                  f.Utenti.Rows.Add("BRUNO", "b2")
                                  ' Removing row 0 drops ANNA, so only BRUNO is saved.
                                  f.Utenti.Rows.RemoveAt(0)
                                  f.Save.PerformClick()
                              End Sub
        edit.Start()
        Click(main.RibbonButton61)
        CloseAll()

        ' ANNA is refused because she was removed before saving, while BRUNO logs in.
        Assert.False(LogIn("ANNA", "a1"))
        Assert.True(LogIn("BRUNO", "b2"))
        CloseAll()
    End Sub

    Private Shared Function LogIn(user As String, pass As String) As Boolean
        Dim f As New DalroZo.Login
        f.Show()
        f.Button2.PerformClick()
        f.User.Text = user
        f.Pass.Text = pass
        f.OK.PerformClick()
        ' A login counts as accepted when a main window is open afterwards.
        Return OpenForm(Of DalroZo.MDIParent1)() IsNot Nothing
    End Function

End Class
