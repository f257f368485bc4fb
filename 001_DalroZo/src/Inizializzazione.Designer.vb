<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inizializzazione
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UserCODE = New System.Windows.Forms.TextBox()
        Me.MailADDRESS = New System.Windows.Forms.TextBox()
        Me.ActivationCODE = New System.Windows.Forms.TextBox()
        Me.RequestCODE = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "User code"
        '
        'UserCODE
        '
        Me.UserCODE.Location = New System.Drawing.Point(140, 12)
        Me.UserCODE.ReadOnly = True
        Me.UserCODE.Size = New System.Drawing.Size(300, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Text = "User mail"
        '
        'MailADDRESS
        '
        Me.MailADDRESS.Location = New System.Drawing.Point(140, 42)
        Me.MailADDRESS.Size = New System.Drawing.Size(300, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 75)
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Text = "Request code"
        Me.Label4.Visible = False
        '
        'RequestCODE
        '
        Me.RequestCODE.Location = New System.Drawing.Point(140, 72)
        Me.RequestCODE.ReadOnly = True
        Me.RequestCODE.Size = New System.Drawing.Size(300, 20)
        Me.RequestCODE.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 105)
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Text = "Activation code"
        '
        'ActivationCODE
        '
        Me.ActivationCODE.Location = New System.Drawing.Point(140, 102)
        Me.ActivationCODE.Size = New System.Drawing.Size(300, 20)
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(260, 140)
        Me.OK.Size = New System.Drawing.Size(90, 26)
        Me.OK.Text = "&OK"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(350, 140)
        Me.Cancel.Size = New System.Drawing.Size(90, 26)
        Me.Cancel.Text = "&Cancel"
        '
        'Inizializzazione
        '
        Me.AcceptButton = Me.OK
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(456, 180)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UserCODE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MailADDRESS)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RequestCODE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ActivationCODE)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Inizializzazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DalroZo - Initialization"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UserCODE As System.Windows.Forms.TextBox
    Friend WithEvents MailADDRESS As System.Windows.Forms.TextBox
    Friend WithEvents ActivationCODE As System.Windows.Forms.TextBox
    Friend WithEvents RequestCODE As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
End Class
