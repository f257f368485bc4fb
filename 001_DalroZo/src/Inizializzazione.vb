''' <summary>
''' Initializes DalroZo on this machine: shows the user code of the machine, takes the activation code
''' given for it and, when it passes the same check the splash makes, writes Pelrerio.lic.
''' </summary>
Public Class Inizializzazione

    Private Sub Inizializzazione_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' CodiceUTENTE gives the machine's user code: the value OK_Click checks the activation
            ' code against and writes into the licence.
            UserCODE.Text = CodiceUTENTE()
            MailADDRESS.Text = My.Settings.User_EMAIL
            ' The request code kept in the settings is shown so it can be sent for a new
            ' activation.
            RequestCODE.Text = My.Settings.CEVO_RequestCODE
            RegistrazioneEVENTO("OPEN " & Me.Text)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim errMsg As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + New StackFrame().GetMethod().Name + ")"
            MsgBox(errMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + errMsg)
        End Try
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Try
            'CODICE di ATTIVAZIONE, as SplashScreen1 checks it
            If ActivationCODE.Text.Trim() = "" OrElse ActivationCODE.Text.Trim() <> CodiceATTIVAZIONE(CodiceUTENTE) Then
                MsgBox("The activation code is not valid for this user code ...", MsgBoxStyle.Critical, "Pelrerio Info ...")
                Exit Sub
            End If

            ' The settings are changed and saved before the licence is written: the counter starts
            ' again at 10 and the request code is cleared.
            My.Settings.CEVO_StartCOUNTER = 10
            My.Settings.CEVO_RequestCODE = ""
            My.Settings.User_EMAIL = MailADDRESS.Text
            My.Settings.Save()

            ' Output mode replaces any existing Pelrerio.lic. Six lines follow in a fixed order
            ' (user code, counter twice, activation date, e-mail, activation code), each encrypted
            ' on its own, so a reader decrypts them line by line in the same order.
            FileOpen(1, My.Application.Info.DirectoryPath + "\Pelrerio.lic", OpenMode.Output)
            Print(1, BGA_cry.BGA_Crypto.Encrypt(UserCODE.Text, My.Settings.BGA_CryptoKEY) & vbCrLf)
            ' The counter and the date reach Encrypt through VB's implicit conversion to String,
            ' and the date text follows the current culture.
            Print(1, BGA_cry.BGA_Crypto.Encrypt(My.Settings.CEVO_StartCOUNTER, My.Settings.BGA_CryptoKEY) & vbCrLf)
            Print(1, BGA_cry.BGA_Crypto.Encrypt(My.Settings.CEVO_StartCOUNTER, My.Settings.BGA_CryptoKEY) & vbCrLf)
            Print(1, BGA_cry.BGA_Crypto.Encrypt(Date.Now, My.Settings.BGA_CryptoKEY) & vbCrLf)
            Print(1, BGA_cry.BGA_Crypto.Encrypt(MailADDRESS.Text, My.Settings.BGA_CryptoKEY) & vbCrLf)
            ' The last line is written without a line break.
            Print(1, BGA_cry.BGA_Crypto.Encrypt(ActivationCODE.Text.Trim(), My.Settings.BGA_CryptoKEY))
            ' FileClose with no arguments closes every file opened with FileOpen.
            FileClose()

            MsgBox("DalroZo is activated," + vbCrLf + "please start DalroZo again ...", MsgBoxStyle.Information, "Pelrerio Info ...")
            Me.Close()

        Catch ex As Exception
            ' The Catch closes them the same way, so a failed write leaves no file handle open.
            FileClose()
            Me.Cursor = Cursors.Default
            Dim errMsg As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + New StackFrame().GetMethod().Name + ")"
            MsgBox(errMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + errMsg)
        End Try
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
