''' <summary>
''' "Users management": the users file User.lic that Login reads (for each user a line with the encrypted
''' name and a line with the encrypted password). Add, change or remove rows, then Save.
''' </summary>
Public Class BGA_UsersMANAGEMENT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row is one user, with name and password shown in clear text, while the file holds both
    ''' encrypted. Save skips the empty row kept for new entries.
    ''' </summary>
    Friend ReadOnly Utenti As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True, .AllowUserToDeleteRows = True}
    Friend WithEvents Save As New Button With {.Text = "&Save", .Dock = DockStyle.Bottom}

    Public Sub New()
        Me.Text = "Users management"
        Me.ClientSize = New Size(420, 300)
        Utenti.Columns.Add("USER", "User")
        Utenti.Columns.Add("PASSWORD", "Password")
        Me.Controls.Add(Utenti)
        Me.Controls.Add(Save)
    End Sub

    ''' <summary>
    ''' The path is built from the program's folder on each read, so Load and Save use the same
    ''' file.
    ''' </summary>
    Private ReadOnly Property FileUtenti As String
        Get
            Return My.Application.Info.DirectoryPath & "\" & "User.lic"
        End Get
    End Property

    Private Sub BGA_UsersMANAGEMENT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' With no file the grid opens empty, and the first Save creates the file.
            If Not IO.File.Exists(FileUtenti) Then Exit Sub
            FileOpen(1, FileUtenti, OpenMode.Input)
            ' Lines are read in pairs, name then password, the order Save writes them. A file with
            ' an odd line count makes the second LineInput fail at end of file, and the users read
            ' before that stay in the grid.
            While (Not EOF(1))
                Dim nome As String = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)
                Dim pass As String = BGA_cry.BGA_Crypto.Decrypt(LineInput(1), My.Settings.BGA_CryptoKEY)
                Utenti.Rows.Add(nome, pass)
            End While
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & New StackFrame().GetMethod().Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Save.Click
        Try
            ' Output mode empties the file first, so the whole file is rewritten from the grid and
            ' rows deleted in the grid disappear from it.
            FileOpen(1, FileUtenti, OpenMode.Output)
            For Each riga As DataGridViewRow In Utenti.Rows
                ' Rows without a user name are dropped. A user with an empty password is written
                ' as an encrypted empty string, since Encrypt treats Nothing as "".
                If riga.IsNewRow OrElse String.IsNullOrEmpty(CStr(riga.Cells(0).Value)) Then Continue For
                Print(1, BGA_cry.BGA_Crypto.Encrypt(CStr(riga.Cells(0).Value), My.Settings.BGA_CryptoKEY) & vbCrLf)
                Print(1, BGA_cry.BGA_Crypto.Encrypt(CStr(riga.Cells(1).Value), My.Settings.BGA_CryptoKEY) & vbCrLf)
            Next
            FileClose(1)
            RegistrazioneEVENTO("Users management: User.lic saved")
            Me.Close()
        Catch ex As Exception
            FileClose(1)
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & New StackFrame().GetMethod().Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message)
        End Try
    End Sub

End Class
