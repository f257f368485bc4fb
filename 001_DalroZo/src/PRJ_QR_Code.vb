' Shows a barcode for text kept in application settings, lets the user pick the symbology from
' every CodeType value, and copies the rendered image to the clipboard. Loading restores the saved
' text, and each later edit saves it again and re-renders the barcode.
Imports C1.BarCode
Public Class PRJ_QR_Code
    ''' <summary>
    ''' Holds the CodeType values as the combo's data source, so SelectedValue casts straight back
    ''' to a CodeType.
    ''' </summary>
    Dim types As Array = System.Enum.GetValues(GetType(CodeType))

    Private Sub PRJ_QR_Code_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ComboBox1.DataSource = types
        Me.ComboBox1.SelectedIndex = Array.IndexOf(types, CodeType.QRCode)
        Me.ComboBox1.Select()
        ' Assigning the saved text raises TextChanged only when the text differs, so the barcode is also set here.
        Me.TextBox1.Text = My.Settings.BGA_QR_Code
        Me.C1BarCode1.Text = Me.TextBox1.Text
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Saving on every keystroke means the next load restores exactly what was last typed.
        My.Settings.BGA_QR_Code = Me.TextBox1.Text
        Me.C1BarCode1.Text = My.Settings.BGA_QR_Code
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Me.C1BarCode1.CodeType = DirectCast(ComboBox1.SelectedValue, CodeType)
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Dim b As Image = Me.C1BarCode1.Image
        Clipboard.Clear()
        Clipboard.SetImage(b)
        MsgBox("QR Code copy to clipboard ...", MsgBoxStyle.Information, "Pelrerio Info")
    End Sub

    Private Sub PRJ_QR_Code_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Height follows width after a resize: a width of 300 gives a height of 340.
        Me.Height = Me.Width + 40
    End Sub
End Class
