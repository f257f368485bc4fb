Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Answers the message boxes that the code under test shows (Mono forms, modal): each is recorded and closed with
''' OK, so that no test waits on a window.
''' </summary>
Friend NotInheritable Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        AddHandler Application.Idle, AddressOf Answer
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box)
            Texts.Add(If(text, box.Text).ToString())
            box.DialogResult = DialogResult.OK
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Answer
    End Sub
End Class
