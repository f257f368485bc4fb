''' <summary>
''' Lets a user into the application, but only after the licence agreement for the current version
''' has been accepted. Button2 creates the acceptance file in the user's app-data folder, and
''' Login_Load checks for that file to decide whether the login controls are enabled. OK_Click reads
''' User.lic, decrypts each name/password pair with the key held in settings, and on a match shows
''' MDIParent1 and closes this form. Load, TextBox1 and Ctrl+F1/Ctrl+F12 can fill the boxes with
''' fixed values; Load and the key handler then call OK_Click themselves.
''' </summary>
Public Class Login
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

Try
            Dim login_OK As Boolean = False
            ' File number 1 is also used by Button2_Click, and FileOpen throws if that number is
            ' already open. User.lic is read as pairs of lines: encrypted name, then encrypted
            ' password.
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "User.lic", OpenMode.Input)
            While (Not EOF(1))
                ' Decrypted values go straight into My.Settings, so after a failed attempt they
                ' hold the last pair in the file. With an odd line count, the second LineInput
                ' reads past the end and the error lands in the Catch.
                My.Settings.User_NAME = LineInput(1)
                My.Settings.User_PASS = LineInput(1)
                My.Settings.User_NAME = BGA_cry.BGA_Crypto.Decrypt(My.Settings.User_NAME, My.Settings.BGA_CryptoKEY)
                My.Settings.User_PASS = BGA_cry.BGA_Crypto.Decrypt(My.Settings.User_PASS, My.Settings.BGA_CryptoKEY)
                If User.Text = My.Settings.User_NAME And Pass.Text = My.Settings.User_PASS Then
                    ' FileClose with no argument closes every file opened by FileOpen. The call
                    ' after the loop then has nothing left to close.
                    FileClose()
                    login_OK = True
                    MDIParent1.Show()
                    MDIParent1.ToolStripStatusLabel3.Text = My.Settings.User_NAME
                    Exit While
                End If
            End While
            FileClose()
            ' The form stays open on failure, so the user can retry after the message.
            If login_OK Then
                Me.Close()
            Else
                MsgBox("User name or password not valid.", MsgBoxStyle.Exclamation, "Login")
            End If

        Catch ex As Exception
            ' Releases User.lic when reading or decrypting failed partway through.
            FileClose()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Clipboard.Clear()
            ' A StackFrame with no arguments describes the current method, so the text ends like
            ' "(form name - OK_Click)".
            Dim methodInfo As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim str_msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodInfo.Name & ")"
            Clipboard.SetText(str_msg)
            MsgBox(str_msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str_msg)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
Try
            ' If the RTF file is missing, LoadFile throws and the rest of Load is skipped,
            ' including enabling, centring and focus.
            RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\" & "EULA License agreement.RTF")
            Dim file_Lic = New System.IO.FileInfo(Application.UserAppDataPath.ToString & "\" & "Acceptance_license_Rev" & My.Application.Info.Version.ToString & ".dat")
            If file_Lic.Exists = False Then
                User.Enabled = False
                Pass.Enabled = False
                OK.Enabled = False
                Cancel.Enabled = False
                PictureBox2.Enabled = False
            Else
                User.Enabled = True
                Pass.Enabled = True
                OK.Enabled = True
                Cancel.Enabled = True
                PictureBox2.Enabled = True
                ' Height minus ClientSize.Height is the frame thickness. Adding the OK button's
                ' bottom edge plus 10 makes the client area end 10 pixels below OK, hiding
                ' controls placed lower.
                Me.Height = Me.Height - Me.ClientSize.Height + Me.OK.Location.Y + Me.OK.Height + 10
            End If
            ' The string is converted back to Integer, and "/" yields a Double that is rounded
            ' into the Point. Example: screen 1920, form 400 gives (1920-400)/2 = 760.
            Dim l As Integer = My.Computer.Screen.Bounds.Width.ToString
            Dim h As Integer = My.Computer.Screen.Bounds.Height.ToString
            Me.Location = New Point((l - Me.Width) / 2, (h - Me.Height) / 2)

            User.Text = ""
            Pass.Text = ""
            ' With this setting on, OK_Click runs inside Load, so a successful match shows
            ' MDIParent1 and closes this form before it is ever displayed.
            If My.Settings.CEVO_VER_Startup_FAST = True Then
                User.Text = "USERA"
                Pass.Text = "PASSWORD_PLACEHOLDER_A"
                OK_Click(sender, e)
            End If

            User.TabIndex = 0
            User.Focus()

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Clipboard.Clear()
            Dim methodInfo As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim str_msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodInfo.Name & ")"
            Clipboard.SetText(str_msg)
            MsgBox(str_msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str_msg)
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
 Try
            ' Each test compares the whole text, so a code acts only once it is fully typed. A
            ' match only fills the boxes and focuses OK; logging in still needs OK.
            If TextBox1.Text = "UNLOCK_CODE_PLACEHOLDER_A" Then
                User.Text = "USERA"
                Pass.Text = "PASSWORD_PLACEHOLDER_A"
                OK.Focus()
            End If
            If TextBox1.Text = "UNLOCK_CODE_PLACEHOLDER_B" Then
                User.Text = "USERB"
                Pass.Text = "PASSWORD_PLACEHOLDER_B"
                OK.Focus()
            End If
            If TextBox1.Text = "UNLOCK_CODE_PLACEHOLDER_C" Then
                User.Text = "USERC"
                Pass.Text = "PASSWORD_PLACEHOLDER_C"
                OK.Focus()
            End If
            If TextBox1.Text = "UNLOCK_CODE_PLACEHOLDER_ADMIN" Then
                User.Text = "ADMIN"
                Pass.Text = "PASSWORD_PLACEHOLDER_ADMIN"
                OK.Focus()
            End If
            ' With the setting on, two more codes are accepted. The ADMIN branch gives the same
            ' result as the earlier one.
            If My.Settings.CEVO_VER_Startup_FAST = True Then
                If TextBox1.Text = "UNLOCK_CODE_PLACEHOLDER_ADMIN" Then
                    User.Text = "ADMIN"
                    Pass.Text = "PASSWORD_PLACEHOLDER_ADMIN"
                    OK.Focus()
                End If
                If TextBox1.Text = "UNLOCK_CODE_PLACEHOLDER_D" Then
                    User.Text = "USER100100"
                    Pass.Text = "PASSWORD_PLACEHOLDER_D"
                    OK.Focus()
                End If
            End If

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Clipboard.Clear()
            Dim methodInfo As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim str_msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodInfo.Name & ")"
            Clipboard.SetText(str_msg)
            MsgBox(str_msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str_msg)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
Try
            ' Output mode creates or overwrites the file. Login_Load checks only that the file
            ' exists, not what it contains.
            FileOpen(1, Application.UserAppDataPath.ToString & "\" & "Acceptance_license_Rev" & My.Application.Info.Version.ToString & ".dat", OpenMode.Output)
            Print(1, "Acceptance LICENSE - EULA" & vbCrLf)
            Dim dd As Date = Date.Now
            ' In custom formats, "/" and ":" are replaced by the current culture's date and time
            ' separators.
            Dim s As String = dd.ToString("dd/MM/yyyy")
            Print(1, s & vbCrLf)
            Dim dd_ As Date = Date.Now
            Dim s_ As String = dd_.ToString("HH:mm:ss")
            Print(1, s_ & vbCrLf)
            Print(1, My.Application.Info.ProductName & vbCrLf)
            Print(1, String.Format("Version {0}", My.Application.Info.Version.ToString) & vbCrLf)
            Print(1, My.Application.Info.Copyright & vbCrLf)
            Print(1, My.Application.Info.CompanyName & vbCrLf)
            Print(1, My.Application.Info.Description & vbCrLf)
            FileClose(1)
            User.Enabled = True
            Pass.Enabled = True
            OK.Enabled = True
            Cancel.Enabled = True
            PictureBox2.Enabled = True
            ' A fixed height of 206 (163+10+13+3+17), not the calculation used in Load.
            Me.Height = 163 + 10 + 13 + 3 + 17
            Dim l As Integer = My.Computer.Screen.Bounds.Width.ToString
            Dim h As Integer = My.Computer.Screen.Bounds.Height.ToString
            Me.Location = New Point((l - Me.Width) / 2, (h - Me.Height) / 2)

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Clipboard.Clear()
            Dim methodInfo As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim str_msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodInfo.Name & ")"
            Clipboard.SetText(str_msg)
            MsgBox(str_msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str_msg)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            ' Saves settings, which may hold the last pair decrypted by OK_Click. End then stops
            ' the process at once, without raising further form events.
            My.Settings.Save()
            My.Settings.Reload()
            End
    End Sub

    Private Sub User_KeyDown(sender As Object, e As KeyEventArgs) Handles User.KeyDown

        ' "=" binds tighter than And, so this is Ctrl held together with F1. The fixed values are
        ' then submitted through OK_Click at once, with the User box as sender.
        If e.Control And e.KeyCode = Keys.F1 Then
            User.Text = "USERA"
            Pass.Text = "PASSWORD_PLACEHOLDER_A"
            OK_Click(sender, e)
        End If
        If e.Control And e.KeyCode = Keys.F12 Then
            User.Text = "ADMIN"
            Pass.Text = "PASSWORD_PLACEHOLDER_ADMIN"
            OK_Click(sender, e)
        End If


    End Sub

    Private Sub User_TextChanged(sender As Object, e As EventArgs) Handles User.TextChanged

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class
