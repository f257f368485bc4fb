''' <summary>
''' Answers the program's InputBox prompts (a Mono form with a text box, OK and Cancel) with the given texts, in order;
''' with no text left a prompt is cancelled, so that no test waits on it.
''' </summary>
Public Module InputBoxes

    Private ReadOnly Testi As New Queue(Of String)
    Private WithEvents Risponditore As Timer

    Public Sub Rispondi(ParamArray testi() As String)
        InputBoxes.Testi.Clear()
        For Each t In testi
            InputBoxes.Testi.Enqueue(t)
        Next
        If Risponditore Is Nothing Then
            Risponditore = New Timer With {.Interval = 50}
            Risponditore.Start()
        End If
    End Sub

    Private Sub Risponditore_Tick(sender As Object, e As EventArgs) Handles Risponditore.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
            If f.GetType() Is GetType(Form) AndAlso f.Visible AndAlso box IsNot Nothing Then
                Dim ok = Testi.Count > 0
                If ok Then box.Text = Testi.Dequeue()
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = If(ok, "OK", "Cancel")).PerformClick()
                Exit Sub
            End If
        Next
    End Sub

End Module
