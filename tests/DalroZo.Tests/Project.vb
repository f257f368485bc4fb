Imports Mono.Data.Sqlite

''' <summary>A project made by the program's own File > New, in a temp folder, with the main window open.</summary>
Public Class Project
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Name As String
    Public ReadOnly Main As DalroZo.MDIParent1

    Public Sub New(Optional name As String = "Job")
        Me.Name = name
        Directory.CreateDirectory(Folder)
        Ui.Start()
        DalroZo.My.MySettings.Default.ProjectNAME = ""
        Main = DalroZo.My.MyProject.Forms.MDIParent1
        Main.Show()
        FileAnswer = Dan
        Click(Main.RibbonButton1)
        WaitFor(Function() DalroZo.My.MySettings.Default.ProjectNAME = name)
    End Sub

    Public ReadOnly Property Dan As String
        Get
            Return Path.Combine(Folder, Name & ".dan")
        End Get
    End Property

    ''' <summary>Runs SQL on the project database directly (SQLite is its engine in this build).</summary>
    Public Function Sql(text As String) As List(Of String)
        Dim rows As New List(Of String)
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(Folder, Name & ".accdb")), cmd As New SqliteCommand(text, conn)
            conn.Open()
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetValue(i).ToString())))
                End While
            End Using
        End Using
        Return rows
    End Function
End Class
