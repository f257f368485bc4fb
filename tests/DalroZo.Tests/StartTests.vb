''' <summary>The program's start: the splash's licence check, the licence windows and the login.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_without_licence_file_shows_the_message_and_Inizializzazione()
        ' Ui.Start clears the recorded messages and makes message boxes answer OK, so the licence
        ' message is recorded and dismissed.
        Ui.Start()
        Dim dir = ExeDir()
        File.Delete(Path.Combine(dir, "Pelrerio.lic"))
        File.Delete(Path.Combine(dir, "Pelrerio.cfg"))

        Dim splash As New DalroZo.SplashScreen1
        splash.Show()

        ' The splash works on the message loop, so WaitFor pumps it until the Inizializzazione
        ' window opens.
        Assert.True(WaitFor(Function() OpenForm(Of DalroZo.Inizializzazione)() IsNot Nothing))
        Assert.Contains(Messages, Function(m) m.Contains("License file is not present"))
        Assert.True(File.Exists(Path.Combine(dir, "Pelrerio.cfg")))
        Assert.True(splash.IsDisposed)
        CloseAll()
    End Sub

    <Fact>
    Public Sub Inizializzazione_refuses_an_activation_code_that_fails_the_check()
        Ui.Start()
        Dim lic = Path.Combine(ExeDir(), "Pelrerio.lic")
        Dim f As New DalroZo.Inizializzazione
        f.Show()
        ' A one-character code, expected to be refused, with no licence written and the window
        ' left open.
        f.ActivationCODE.Text = "0"
        f.OK.PerformClick()

        Assert.Contains(Messages, Function(m) m.Contains("not valid"))
        Assert.False(File.Exists(lic))
        Assert.False(f.IsDisposed)
        CloseAll()
    End Sub

End Class
