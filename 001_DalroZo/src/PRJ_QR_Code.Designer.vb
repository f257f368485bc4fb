<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRJ_QR_Code
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PRJ_QR_Code))
        Me.C1BarCode1 = New C1.Win.BarCode.C1BarCode()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1Button1 = New C1.Win.C1Input.C1Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1BarCode1
        '
        Me.C1BarCode1.AdditionalNumber = Nothing
        Me.C1BarCode1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1BarCode1.AutoSize = False
        Me.C1BarCode1.BackColor = System.Drawing.Color.White
        Me.C1BarCode1.BarHeight = 500
        Me.C1BarCode1.CodeType = C1.BarCode.CodeType.QRCode
        Me.C1BarCode1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.C1BarCode1.ForeColor = System.Drawing.Color.Black
        Me.C1BarCode1.Location = New System.Drawing.Point(80, 67)
        Me.C1BarCode1.Margin = New System.Windows.Forms.Padding(5)
        Me.C1BarCode1.Name = "C1BarCode1"
        Me.C1BarCode1.QuietZone.Bottom = 0.0R
        Me.C1BarCode1.QuietZone.Left = 0.0R
        Me.C1BarCode1.QuietZone.Right = 0.0R
        Me.C1BarCode1.QuietZone.Top = 0.0R
        Me.C1BarCode1.Size = New System.Drawing.Size(200, 200)
        Me.C1BarCode1.TabIndex = 0
        Me.C1BarCode1.Text = "C1BarCode1"
        Me.C1BarCode1.TextFixedLength = 0
        Me.C1BarCode1.WideToNarrowRatio = 2.0!
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(80, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(80, 39)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 20)
        Me.TextBox1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Code Type:"
        '
        'C1Button1
        '
        Me.C1Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1Button1.Location = New System.Drawing.Point(178, 275)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(102, 22)
        Me.C1Button1.TabIndex = 4
        Me.C1Button1.Text = "Copy to clipboard"
        Me.C1Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Code Value:"
        '
        'PRJ_QR_Code
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 308)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1Button1)
        Me.Controls.Add(Me.C1BarCode1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PRJ_QR_Code"
        Me.Text = "QR Code"
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1BarCode1 As C1.Win.BarCode.C1BarCode
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents C1Button1 As C1.Win.C1Input.C1Button
    Friend WithEvents Label2 As Label
End Class
