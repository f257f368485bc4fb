''' <summary>
''' "Project information": the title-block data of the project that new revision rows and the work-progress
''' exports take (the Project_Info_ settings).
''' </summary>
Public Class PRJ_Project_INFO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each item is both the label text and the suffix of a setting named "Project_Info_" &amp;
    ''' item, and that setting must exist in the settings.
    ''' </summary>
    Private ReadOnly Voci() As String = {"CUSTOMER", "JOB", "DESCRIPTION", "DATE", "REVAPPROVED", "REVCHECKED", "CABLELISTN", "MACROAREA", "SYSTEMS"}
    Friend ReadOnly Campi As New Dictionary(Of String, TextBox)
    Friend WithEvents OK As New Button With {.Text = "&OK", .DialogResult = DialogResult.OK}

    Public Sub New()
        Me.Text = "Project information"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        ' The dialog grows 28 pixels per item, the same row step the labels and boxes use.
        Me.ClientSize = New Size(460, 40 + Voci.Length * 28)
        Me.AcceptButton = OK
        For i As Integer = 0 To Voci.Length - 1
            Me.Controls.Add(New Label With {.Text = Voci(i), .Location = New Point(12, 15 + i * 28), .AutoSize = True})
            ' Each box starts with the value of its setting, looked up by the same name.
            Campi(Voci(i)) = New TextBox With {.Location = New Point(140, 12 + i * 28), .Width = 300, .Text = CStr(My.Settings("Project_Info_" & Voci(i)))}
            Me.Controls.Add(Campi(Voci(i)))
        Next
        OK.Location = New Point(350, 12 + Voci.Length * 28)
        Me.Controls.Add(OK)
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        For Each voce As String In Voci
            ' Each value is written back in memory to the same setting. The OK button's
            ' DialogResult also closes the dialog when it is shown modally.
            My.Settings("Project_Info_" & voce) = Campi(voce).Text
        Next
        RegistrazioneEVENTO("Project information " & My.Settings.ProjectNAME)
        Me.Close()
    End Sub

End Class
