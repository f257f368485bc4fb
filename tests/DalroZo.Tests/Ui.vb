Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows from a test: pumps the message loop until a condition holds, answers the
''' modal message boxes and file dialogs (Mono draws them as forms) and records the messages' texts.
''' </summary>
Public Module Ui

    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next message boxes (OK/Cancel/Yes/No...).</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>The file the next file dialog takes (Nothing: the dialog is cancelled).</summary>
    Public FileAnswer As String
    Private WithEvents Watcher As Timer

    Public Sub Start()
        Messages.Clear()
        Answer = DialogResult.OK
        FileAnswer = Nothing
        If Watcher Is Nothing Then
            Watcher = New Timer With {.Interval = 50}
            Watcher.Start()
        End If
    End Sub

    Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim testo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(f.Text & ": " & CStr(testo?.GetValue(f)))
                f.DialogResult = Answer
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                If FileAnswer Is Nothing Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileAnswer
                    FileAnswer = Nothing
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                End If
            End If
        Next
    End Sub

    ''' <summary>Runs the message loop until the condition holds (or the time runs out); returns it.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 10000) As Boolean
        Dim fine = Date.Now.AddMilliseconds(timeoutMs)
        Do Until condition() OrElse Date.Now > fine
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Clicks a ribbon item as the user does (its button, or its check box).</summary>
    Public Sub Click(item As Object)
        Dim tool = CType(item.GetType().GetField("Tool", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(item), ToolStripItem)
        If TypeOf tool Is ToolStripControlHost Then
            Dim box = CType(tool, ToolStripControlHost).Control
            box.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
        Else
            tool.PerformClick()
        End If
        Application.DoEvents()
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Closes every window left open, so that each test starts from none.</summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>The folder the program takes for its own (My.Application.Info.DirectoryPath).</summary>
    Public Function ExeDir() As String
        Return DalroZo.My.MyProject.Application.Info.DirectoryPath
    End Function

End Module
