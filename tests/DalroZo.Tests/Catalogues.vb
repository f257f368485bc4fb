Imports System.Reflection
Imports C1.Win.C1TrueDBGrid
Imports Mono.Data.Sqlite

''' <summary>What the catalogue tests add to Ui: the library database, the InputBox, keys and cells of a grid.</summary>
Public Module Catalogues

    ''' <summary>Runs SQL on the system catalogue next to the program (PELRERIO_ANAGRAFICA.accdb, SQLite in this build).</summary>
    Public Function Libreria(text As String) As List(Of String)
        Dim rows As New List(Of String)
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(ExeDir(), "PELRERIO_ANAGRAFICA.accdb")), cmd As New SqliteCommand(text, conn)
            conn.Open()
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetValue(i).ToString())))
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>Types the text into the next InputBox and presses OK (Mono shows it as a plain form with one text box).</summary>
    Public Sub RispondiInput(testo As String)
        InputBoxes.Rispondi(testo)
    End Sub

    ''' <summary>Presses a key on the grid, as the user does on its current cell.</summary>
    Public Sub Tasto(grid As Control, key As Keys)
        Dim view = Vista(grid)
        view.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    ''' <summary>Moves to the first empty cell of the first row with the arrow keys, then clicks the status button that shows it.</summary>
    Public Sub CopiaCellaVuota(form As Form, grid As Control)
        Dim view = Vista(grid)
        view.CurrentCell = view.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.FormattedValue.ToString() = "")
        view.GetType().GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, {New KeyEventArgs(Keys.Right)})
        Click(Campo(Of Object)(form, "RibbonButton1"))
    End Sub

    ''' <summary>The DataGridView the grid shows its rows in.</summary>
    Public Function Vista(grid As Control) As DataGridView
        Return grid.Controls.OfType(Of DataGridView).Single()
    End Function

    ''' <summary>Types a value into a cell of the current row and leaves the cell, as the user does.</summary>
    Public Sub Scrivi(grid As C1TrueDBGrid, campo As String, valore As String)
        Dim view = Vista(grid)
        view.CurrentCell = view(view.Columns(campo).Index, grid.Row)
        view.BeginEdit(True)
        view.EditingControl.Text = valore
        view.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>The values of one field in the rows the grid shows.</summary>
    Public Function Valori(grid As C1TrueDBGrid, campo As String) As List(Of String)
        Return Enumerable.Range(0, Vista(grid).RowCount).Select(Function(r) grid(r, campo).ToString()).ToList()
    End Function

    ''' <summary>A control of a form by its field name (the forms' WithEvents controls are Friend properties).</summary>
    Public Function Campo(Of T)(form As Form, nome As String) As T
        Return CType(form.GetType().GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form), T)
    End Function

End Module
