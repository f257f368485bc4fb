''' <summary>
''' Shows the startup splash and, about two seconds after loading, runs the license check that
''' decides which window opens next. Load fills in the version label and arms Timer1. The tick
''' handler stops the timer so the check runs once, creates a default .cfg file if absent, then
''' reads six encrypted lines from the .lic file with the key held in My.Settings. If the stored
''' registration key matches the computed activation code, the user goes to Login when a listed
''' server answers a ping or while the start counter is nonzero; otherwise the expiry path runs. A
''' missing file or a mismatched key sends the user to Inizializzazione instead. Each handler
''' reports errors the same way: the message goes to the clipboard, a message box and
''' RegistrazioneEVENTO.
''' </summary>
Public NotInheritable Class SplashScreen1
    Private Sub SplashScreen1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The timer is switched off first so that no tick can fire while the form is still
            ' being set up.
            Timer1.Enabled = False
            Timer1.Stop()
            My.Settings.CEVO_VER_Startup_FAST = False

            'Set up the dialog text at runtime according to the application's assembly information.  

            'Version dell'applicazione
            Version.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

            Timer1.Start()

            ' The flag was cleared just above, so the else branch sets 2000 ms and the check runs
            ' about two seconds after the splash appears.
            If My.Settings.CEVO_VER_Startup_FAST Then
                Timer1.Interval = 1
                ' This calls the tick handler directly, and that handler stops the timer itself,
                ' so the check does not run a second time.
                Timer1_Tick(sender, e)
            Else
                Timer1.Interval = 2000
            End If

        Catch ex As Exception
            ' The cursor is restored, and the message is put on the clipboard together with the
            ' form and method names so the user can paste it, then shown and logged.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built with no arguments describes the current method, so err.Name here
            ' is the name of this Load handler.
            Dim err = New StackFrame().GetMethod()
            Dim errMsg As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + err.Name + ")"
            Clipboard.SetText(errMsg)
            MsgBox("Error - Contact the administrator ..." + vbCrLf + "(" + Me.Name + " - " + err.Name + ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + errMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Appends random picks from the character table until the length equals lenStr, then
    ''' upper-cases the result if asked. For lenStr 4 and upper True it might return "A9QZ". lenStr
    ''' is ByRef but is never changed.
    ''' </summary>
    Function GenerateRandomString(ByRef lenStr As Integer, Optional ByVal upper As Boolean = False) As String
        Dim generator As New Random()
        Dim chars As Char() = "abcdefghighlmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789".ToCharArray()
        Dim result As New System.Text.StringBuilder()

        Do
            result.Append(chars(generator.[Next](0, chars.Length)))
        Loop While result.Length <> lenStr

        If Not upper Then
            Return result.ToString
        Else
            Return result.ToString.ToUpper
        End If
    End Function

    Private Sub SplashScreen1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Logs the closing together with the form's caption text.
            RegistrazioneEVENTO("CLOSE " + Me.Text)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim err = New StackFrame().GetMethod()
            Dim errMsg As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + err.Name + ")"
            Clipboard.SetText(errMsg)
            MsgBox(errMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + errMsg)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' Stopping the timer first makes this a one-shot handler, even though the timer raised
            ' it.
            Timer1.Enabled = False
            Timer1.Stop()

            'CODICE UTENTE
            Dim USR_CODE As String = CodiceUTENTE()

            'CODICE di ATTIVAZIONE
            Dim ACT_CODE As String = CodiceATTIVAZIONE(CodiceUTENTE)

            ' When the .cfg file is missing, it is created with two header lines followed by 28
            ' SPARE lines. An existing file is left untouched.
            Dim File As IO.FileInfo = New IO.FileInfo(My.Application.Info.DirectoryPath + "\Pelrerio.cfg")
            If File.Exists Then

            Else
                ' File number 1 is reused for the .lic file below, so this FileClose must come
                ' before that file is opened.
                FileOpen(1, My.Application.Info.DirectoryPath + "\Pelrerio.cfg", OpenMode.Output)
                Print(1, "Displayed Cells" & vbCrLf)
                Print(1, "Cell Select" & vbCrLf)
                Print(1, "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf)
                Print(1, "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf)
                Print(1, "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf)
                Print(1, "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf)
                Print(1, "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf)
                Print(1, "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf & "SPARE" & vbCrLf)
                FileClose()
            End If

            File = New IO.FileInfo(My.Application.Info.DirectoryPath + "\Pelrerio.lic")

            If File.Exists Then

            Else
                ' With no license file, the counter in settings is reset to 10 and the user is
                ' sent to initialization. Exit Sub skips the read that follows.
                My.Settings.CEVO_StartCOUNTER = 10
                MsgBox("The Pelrerio License file is not present," + vbCrLf + "please initialize DalroZo ...", MsgBoxStyle.Critical, "Pelrerio Info ...")
                Dim inizializzazione As New Inizializzazione
                inizializzazione.Show()
                Me.Close()
                Exit Sub
            End If

            ' Lines are read in a fixed order: user code, start counter, start control, first-time
            ' date, mail address, registration key. Each one is decrypted and converted implicitly
            ' to its declared type, so a non-numeric counter or an unparseable date throws and
            ' lands in the catch.
            FileOpen(1, My.Application.Info.DirectoryPath + "\Pelrerio.lic", OpenMode.Input)
            Dim User_Code As String = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)
            Dim MyStartCOUNTER As Integer = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)
            Dim MyStartCONTROL As Integer = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)

            Dim MyFirsTime As Date = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)
            Dim MyMailADDRESS As String = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)
            Dim REGISTRATION_Key As String = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)

            ' The counter and mail address are copied into settings so that later steps can read
            ' them.
            My.Settings.CEVO_StartCOUNTER = MyStartCOUNTER
            My.Settings.User_EMAIL = MyMailADDRESS

            FileClose()

            ' The key stored in the file must equal the activation code computed from the current
            ' user code; a mismatch is treated as a corrupted file.
            If ACT_CODE = REGISTRATION_Key Then

                Dim today = DateTime.Now
                ' The parts are joined without zero padding. For example, month 3, day 5, hour 9,
                ' minute 7 and second 2 give the year followed by "35972".
                Dim DATE_CURRENT = today.Year & today.Month & today.Day & today.Hour & today.Minute & today.Second

                ' The request code is built only once, while the counter is at most 10 and no code
                ' has been saved yet. It has the form key|timestamp, is trimmed, encrypted and
                ' saved so that it survives restarts and can be put in the expiry mail.
                If My.Settings.CEVO_StartCOUNTER <= 10 AndAlso My.Settings.CEVO_RequestCODE = "" Then
                    My.Application.DoEvents()

                    My.Settings.CEVO_RequestCODE = REGISTRATION_Key & "|" & DATE_CURRENT

                    My.Settings.CEVO_RequestCODE = BGA_cry.BGA_Crypto.Encrypt(LTrim(RTrim(My.Settings.CEVO_RequestCODE)), My.Settings.BGA_CryptoKEY)
                    My.Settings.Save()

                End If

                ' ----- LICENZA SOLO NON AUTONOMA ---- SERVER ----
                Try
                    ' Each of the four server probes opens Login and returns as soon as one host
                    ' answers. A ping exception is swallowed so that the next probe still runs.
                    If My.Computer.Network.Ping("172.16.8.200") Then
                        MsgBox("SOLVANEX Automation - License by SERVER ...", MsgBoxStyle.Information, "DalroZo Info ...")

                        Dim login As New Login
                        login.Show()
                        Me.Close()
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try

                ' ----- LICENZA SOLO NON AUTONOMA ---- SERVER ----
                Try
                    If My.Computer.Network.Ping("172.21.8.70") Then
                        MsgBox("SOLVANEX Thailand - License by SERVER ...", MsgBoxStyle.Information, "DalroZo Info ...")

                        Dim login As New Login
                        login.Show()
                        Me.Close()
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try

                ' ----- LICENZA SOLO NON AUTONOMA ---- SERVER S1 ----
                Try
                    If My.Computer.Network.Ping("172.17.8.177") Then
                        MsgBox("SOLVANEX - License by SERVER.1 ...", MsgBoxStyle.Information, "DalroZo Info ...")

                        Dim login As New Login
                        login.Show()
                        Me.Close()
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try

                ' ----- LICENZA SOLO NON AUTONOMA ---- SERVER S2 ----
                Try
                    If My.Computer.Network.Ping("172.17.8.70") Then
                        MsgBox("SOLVANEX - License by SERVER.2 ...", MsgBoxStyle.Information, "DalroZo Info ...")

                        Dim login As New Login
                        login.Show()
                        Me.Close()
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
                ' ----- LICENZA SOLO NON AUTONOMA ---- SERVER S2 ----

                If My.Settings.CEVO_StartCOUNTER Then
                    ' The Integer counter is tested as a Boolean just above, so any nonzero value
                    ' allows the start. The counter is decremented (3 becomes 2), and all six
                    ' lines are rewritten in the order they were read so the next start finds the
                    ' same layout.
                    My.Settings.CEVO_StartCOUNTER -= 1

                    FileOpen(1, My.Application.Info.DirectoryPath + "\Pelrerio.lic", OpenMode.Output)
                    Print(1, BGA_cry.BGA_Crypto.Encrypt(User_Code, My.Settings.BGA_CryptoKEY) & vbCrLf)
                    ' The counter and the date are converted implicitly to strings for Encrypt,
                    ' mirroring the implicit conversions done on read.
                    Print(1, BGA_cry.BGA_Crypto.Encrypt(My.Settings.CEVO_StartCOUNTER, My.Settings.BGA_CryptoKEY) & vbCrLf)
                    Print(1, BGA_cry.BGA_Crypto.Encrypt(MyStartCONTROL, My.Settings.BGA_CryptoKEY) & vbCrLf)

                    Print(1, BGA_cry.BGA_Crypto.Encrypt(MyFirsTime, My.Settings.BGA_CryptoKEY) & vbCrLf)
                    Print(1, BGA_cry.BGA_Crypto.Encrypt(MyMailADDRESS, My.Settings.BGA_CryptoKEY) & vbCrLf)
                    ' The last line is written without a trailing line break, and it is read back
                    ' by the sixth LineInput.
                    Print(1, BGA_cry.BGA_Crypto.Encrypt(REGISTRATION_Key, My.Settings.BGA_CryptoKEY))
                    FileClose()
                    Dim login As New Login
                    login.Show()
                    Me.Close()

                Else

                    ' On expiry the activation form opens, the splash closes, and the default mail
                    ' client opens a mailto request. It carries the request code, user code,
                    ' activation code, counter and mail address, with %0A standing for line
                    ' breaks.
                    MsgBox("The Pelrerio License has expired," + vbCrLf + "contact the administrator to renew ...", MsgBoxStyle.Critical, "Pelrerio Info ...")
                    BGA_ActivationCODE.Show()
                    Me.Close()
                    System.Diagnostics.Process.Start("mailto:support@vendor.example?cc=owner@vendor.example; licensing@partner.example&subject=DalroZo License expired (Rev.:" + My.Application.Info.Version.ToString + ")" & "&Body=DalroZo ACTIVATION CODE%0A%0ARequest Code for new activation: %0A" & My.Settings.CEVO_RequestCODE & "%0A%0ANew Activation Code : __________ - __________ - __________%0A(Enter the new activation code to the request or to the specific area in the window 'Activation CODE' accessible from the menu 'Info')%0A%0AQuavanor Office Automation software security (" & MyMailADDRESS & " - " & CodiceUTENTE() & " - " & MyStartCOUNTER.ToString & ") %0A" & "User code: " & CodiceUTENTE() & " - Activation code: " & CodiceATTIVAZIONE(CodiceUTENTE) & " (Start." & MyStartCOUNTER.ToString & ")" & "%0A" & "User mail: " & "%0A" & MyMailADDRESS & "%0A%0A" & "Best regards.")

                End If
            Else
                ' A key mismatch leads to initialization and exits, just as a missing file does.
                MsgBox("The Pelrerio License file is corrupted," + vbCrLf + "please initialize DalroZo ...", MsgBoxStyle.Critical, "Pelrerio Info ...")
                Dim inizializzazione As New Inizializzazione
                inizializzazione.Show()
                Me.Close()
                Exit Sub
            End If

            ' Both counter branches fall through to this line.
            Me.Close()

        Catch ex As Exception
            ' FileClose runs first to release file number 1 in case the failure happened mid-read,
            ' for example a decrypt or conversion error. Unlike the other handlers, this one ends
            ' the application after logging.
            FileClose()
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim err = New StackFrame().GetMethod()
            Dim errMsg As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + err.Name + ")"
            Clipboard.SetText(errMsg)
            MsgBox("Error - Contact the administrator ..." + vbCrLf + "(" + Me.Name + " - " + err.Name + ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + errMsg)
            End
        End Try
    End Sub

End Class
