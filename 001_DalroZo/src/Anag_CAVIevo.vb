' Loads the ANAGRAFICA_CAVI table into an editable grid and writes the user's edits back through
' an OLE DB adapter. Every view goes through Load_DataBASE: the full list, an F3 or F4 search, or
' a GRUPPO_CAVO filter. Each load replaces the shared dataset, adapter and builder fields and
' rebinds the grid, and the save paths later push that same dataset back through that same
' adapter. Before most reloads, Verifica_Modifiche_DataBASE offers to save pending edits, because
' the reload drops the old dataset. Grid zoom always rescales from sizes captured once at form
' load, and the rows of one group can be copied into the selected project's database.
Imports System.Data.OleDb

Public Class Anag_CAVIevo

    ''' <summary>
    ''' The connection, adapter, dataset and command builder are replaced together on each
    ''' successful Load_DataBASE and then read by every save path, so they always describe the rows
    ''' currently bound to the grid.
    ''' </summary>
    Private BGA_connection As OleDbConnection
    Private BGA_dataadapter As OleDbDataAdapter
    Private BGA_dataset As DataSet
    Private BGA_builder As OleDbCommandBuilder

    Private BGA_connection_db2 As OleDbConnection
    Private BGA_dataadapter_db2 As OleDbDataAdapter
    Private BGA_dataset_db2 As DataSet
    Private BGA_builder_db2 As OleDbCommandBuilder
    Private QRY_STRING_Order As String = Nothing

    Public Sub Load_DataBASE(QRY_STRING As String)
        Try
            ' The query is stored in the settings before anything runs, so a query that later
            ' fails is still the one recorded.
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim DBSQL As String = QRY_STRING

            ' The connection is opened and then closed right after binding, yet the adapter keeps
            ' a reference to it. A later Update opens and closes it again on its own, as ADO.NET
            ' data adapters do with a closed connection.
            BGA_connection = New OleDbConnection(My.Settings.BGA_ANAG_strConn)
            BGA_connection.Open()
            ' The dataset and adapter are built in locals and stored in the fields only after Fill
            ' succeeds. If Fill throws, the fields still match the dataset the grid is bound to.
            Dim newDataset As DataSet = New DataSet()
            Dim newAdapter As OleDbDataAdapter = New OleDbDataAdapter(DBSQL, BGA_connection)
            ' The builder derives the INSERT, UPDATE and DELETE commands from this adapter's
            ' SELECT. That is why each new adapter gets its own builder: the save paths depend on
            ' it.
            Dim newBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "ANAGRAFICA_CAVI")
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder

            ' The BindingSource sits between the dataset and the grid, so its EndEdit in the save
            ' paths can commit a pending cell edit into the DataRow before the changes are
            ' collected.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "ANAGRAFICA_CAVI"

            C1TrueDBGrid1.DataSource = BindingSource1
            ' The True argument asks the grid to keep its current column layout when the new table
            ' arrives. This keeps the layout loaded from the XML file, and the zoom baselines,
            ' lined up with the display columns.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_CAVI", True)
            BGA_connection.Close()

        Catch ex As Exception
            ' Every failure path in this form follows this pattern: reset the cursor and show the
            ' message with the form and method name. A new StackFrame built here reports the
            ' enclosing method. The same text is also placed on the clipboard so it can be pasted
            ' elsewhere.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current cell's text into RibbonButton1 and shows the position 1-based. For
    ''' example, Row 0 and Col 2 display as "Row 1" and "Col 3". Navigation keys, mouse clicks and
    ''' each reload call this to keep the status current.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            RibbonButton1.Text = C1TrueDBGrid1.Item(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " & (C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & (C1TrueDBGrid1.Col + 1)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending grid edits to the database without asking. GetChanges returns Nothing when no
    ''' row is added, modified or deleted, and in that case Update is skipped.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' EndEdit must come first: a cell still being edited is not yet in the DataRow, so
            ' GetChanges would miss it.
            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                ' With AcceptChangesDuringUpdate on, each row that saves successfully is marked
                ' unchanged. The next GetChanges then returns Nothing, so the close prompt does
                ' not ask again about rows already written.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before saving, and is called ahead of each reload and on close. If the user answers No,
    ''' the pending edits stay only in the current dataset, and the following Load_DataBASE replaces
    ''' that dataset, so they are dropped.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()

            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                Dim result As DialogResult

                ' Button1, Yes, is the default here, so pressing Enter saves.
                result = MessageBox.Show("The database has been modified, do you want to save it ? ",
                                                "Zaldenix Info",
                                                 MessageBoxButtons.YesNo,
                                                 MessageBoxIcon.Question,
                                                 MessageBoxDefaultButton.Button1)
                If result = System.Windows.Forms.DialogResult.Yes Then
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_CAVI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the form has closed: it first offers to save pending edits, then stores the grid
    ''' layout.
    ''' </summary>
    Private Sub BasiCOD_Comuni_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Verifica_Modifiche_DataBASE()
            '-------------------------------------------------------- 
            Dim formId As Integer

            For formId = 0 To Application.OpenForms.Count - 1
                Select Case Application.OpenForms.Item(formId).Name.ToString
                    Case "MDIParent1"
                End Select
            Next formId
            '-------------------------------------------------------- 

            If Zoom100.Checked = True Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath + "\Cevo.ANA_CAV.Grd-01.xml")
            End If

            Me.Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Startup order matters. The layout file is applied first, then the data is loaded with held
    ''' fields, and only then are the zoom baselines read from the grid. That way they reflect the
    ''' saved layout and not designer defaults.
    ''' </summary>
    Private Sub BasiCOD_Comuni_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            '-------------------------------------------------
            C1TrueDBGrid1.DataSource = BindingSource1

            '-------------------------------------------------
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath + "\Cevo.ANA_CAV.Grd-01.xml")

            '-------------------------------------------------
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The print preview window is sized to the screen divided by 1.25; a 1920 x 1080
            ' screen gives 1536 x 864.
            C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(CInt(My.Computer.Screen.Bounds.Width / 1.25), CInt(My.Computer.Screen.Bounds.Height / 1.25))

            '------------Load DataBASE-----------------------------------------
            Dim DBSQL As String = "Select * From ANAGRAFICA_CAVI ORDER BY ID"
            Load_DataBASE(DBSQL)

            '-----------Status -----------------------------------------------
            Aggiorna_Dati_Griglia()

            '----------------------- MAX DIM + Mobile Form -------------------------------- 
            Dim sWidth As Integer = Me.Size.Width
            Dim sHeight As Integer = Me.Size.Height
            ' The size is read before Dock is cleared and applied again afterwards, so the form
            ' keeps its current dimensions once it is no longer docked. It is then placed at the
            ' top-left corner.
            Me.Dock = DockStyle.None
            Me.Size = New System.Drawing.Size(sWidth, sHeight)
            Me.Location = New System.Drawing.Point(0, 0)
            Dim DimW As Integer = (System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width * 15 / 567) / 2.54

            Me.DimW.Visible = False
            Me.DimH.Visible = False

            '------------------------ C1DBGrid------------------------------------------------------

            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            '----------------------------------------------------------------------

            For Each tCol As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(tCol.Width))
            Next
            '-----------------------------------------------------------------------------
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' The baselines are captured only here. Every zoom multiplies these values, never the
            ' grid's current ones, so zoom steps do not compound.
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles.Item("Normal").Font.Size
            '-----------------------------------------------

            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False
            ToolStripButton5.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

#Region " ZOOM Griglia "

    ''' <summary>
    ''' Unzoomed sizes captured at form load. These are the 1.0 reference for every zoom factor.
    ''' </summary>
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    Dim BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Scales row height, record selector width, the Normal style font and every column width of
    ''' split 0 by pcnt from the stored baselines. For example, a 20-pixel row, a 9-point font and a
    ''' 100-wide column become 30, 13.5 and 150 at 1.5. Going 0.5 and then back to 1 restores the
    ''' originals exactly.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            C1TrueDBGrid1.Styles.Item("Normal").Font = New System.Drawing.Font(C1TrueDBGrid1.Styles.Item("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)

            For colNum As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' The stored ArrayList holds boxed Singles, hence the CSng before multiplying.
                C1TrueDBGrid1.Splits(0).DisplayColumns(colNum).Width = CSng(BGA_Zoom_colWidths(colNum)) * pcnt
            Next colNum

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Each zoom handler clears every other zoom item and checks its own, so exactly one item is
    ''' marked. The close handler tests that mark to decide whether to save the layout. These
    ''' handlers report errors with the bare message only.
    ''' </summary>
    Private Sub Zoom50_Click(sender As Object, e As EventArgs) Handles Zoom50.Click
        Try
            Zoom50.Checked = True
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            ' Half size. A 20-pixel row becomes 10 and a 9-point font becomes 4.5.
            BGA_Zoom(0.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom60_Click(sender As Object, e As EventArgs) Handles Zoom60.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = True
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(0.6)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom70_Click(sender As Object, e As EventArgs) Handles Zoom70.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = True
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(0.7)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom80_Click(sender As Object, e As EventArgs) Handles Zoom80.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = True
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(0.8)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom90_Click(sender As Object, e As EventArgs) Handles Zoom90.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = True
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(0.9)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom100_Click(sender As Object, e As EventArgs) Handles Zoom100.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = True
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            ' A factor of 1 restores the captured baselines. This is also the only state in which
            ' closing the form saves the layout.
            BGA_Zoom(1)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom120_Click(sender As Object, e As EventArgs) Handles Zoom120.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = True
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(1.2)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom150_Click(sender As Object, e As EventArgs) Handles Zoom150.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = True
            Zoom200.Checked = False

            BGA_Zoom(1.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom200_Click(sender As Object, e As EventArgs) Handles Zoom200.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = True

            ' Double size. A 100-wide column becomes 200.
            BGA_Zoom(2)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

    ' *************************************************************************************************************
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()
            ' Pending edits must be settled first because Load_DataBASE below replaces the dataset
            ' they live in.
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor

            '----------- Filter Cleaner --------------------
            For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(i).FilterText = ""
                C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next

            '------------Load DataBASE-----------------------------------------
            Dim DBSQL As String = "Select * From ANAGRAFICA_CAVI ORDER BY ID"
            Load_DataBASE(DBSQL)

            ' Resetting the group labels and disabling export makes the export button usable only
            ' while a group filter is in effect.
            RibbonLabel4.Text = "null"
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False
            ToolStripButton5.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub
    ' *************************************************************************************************************
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            ' The new state is the opposite of the item's current check mark. It is applied to
            ' every column's filter dropdown and multi-select, and only then written back to the
            ' item, so the mark and the columns stay in step.
            Dim FilterState As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                If FilterState = True Then
                    C1TrueDBGrid1.Columns(i).FilterDropdown = True
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(i).FilterDropdown = False
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = False
                End If
            Next
            ColumnFilterToolStripMenuItem.Checked = FilterState

            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub
    ' *************************************************************************************************************
    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            '===========================================================
            C1TrueDBGrid1.ExportTo()
            '===========================================================

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub
    ' *************************************************************************************************************

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            ' Close raises FormClosed, so the save prompt and the layout save run from there.
            Close()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            ' Any cell edit about to be committed enables the save button. SaveDBbutton_Click
            ' disables it again after writing.
            SaveDBbutton.Enabled = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            '-------------- F3 ---------------------------------------
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                ' Pending edits are settled first, because the search reloads the dataset.
                Verifica_Modifiche_DataBASE()

                ' The current cell's value is offered as the default answer in the input box.
                Dim SearchTXT As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim SearchField As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim SearchINT As Integer = C1TrueDBGrid1.Col
                Dim User_Input As String

                User_Input = InputBox("Enter text to search for in the current field." + vbCrLf +
                                      vbCrLf +
                                      "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." + vbCrLf +
                                      vbCrLf +
                                      "Digit a single asterisk to reorder the entire table according to the current field." + vbCrLf +
                                      vbCrLf,
                                "Pelrerio Info", SearchTXT, -1, -1)
                '--------------------------------------------------------

                User_Input = Replace(User_Input, "*", "%")
                ' InputBox returns an empty string on Cancel. VB treats an empty string as equal
                ' to Nothing, so Cancel and an empty answer both end the handler here.
                If User_Input = Nothing Then Exit Sub
                ' Doubling single quotes keeps a value such as O'Neil inside the SQL string
                ' literal as O''Neil.
                User_Input = Replace(User_Input, "'", "''")

                Dim DBSQL As String
                Me.Cursor = Cursors.WaitCursor

                ' For field CODICE_CAVO and input AB% this produces: SELECT * FROM ANAGRAFICA_CAVI
                ' WHERE [ANAGRAFICA_CAVI.CODICE_CAVO] Like 'AB%' ORDER BY CODICE_CAVO.
                DBSQL = "SELECT * FROM ANAGRAFICA_CAVI WHERE [ANAGRAFICA_CAVI." + SearchField + "] Like '" + User_Input + "' ORDER BY " + SearchField
                Load_DataBASE(DBSQL)

                ' The freshly loaded dataset has no changes, so this call finds GetChanges empty
                ' and writes nothing.
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default

            End If

            '-------------- F4 ---------------------------------------
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                Verifica_Modifiche_DataBASE()
                '--------------------------------------------------------
                Dim SearchTXT As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim SearchField As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim SearchINT As Integer = C1TrueDBGrid1.Col
                Dim User_Input As String
                User_Input = InputBox("Enter text to search for all in the fields of table current ." + vbCrLf +
                                      vbCrLf +
                                      "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." + vbCrLf +
                                      vbCrLf +
                                      "Digit a single asterisk to reorder the entire table according to the current field." + vbCrLf +
                                      vbCrLf,
                                "Pelrerio Info", SearchTXT, -1, -1)
                '--------------------------------------------------------

                User_Input = Replace(User_Input, "*", "%")
                ' As in F3, Cancel or an empty answer ends the handler, after "*" has become "%"
                ' and before quotes are doubled.
                If User_Input = Nothing Then Exit Sub
                User_Input = Replace(User_Input, "'", "''")

                Dim DBSQL As String

                DBSQL = "SELECT * FROM ANAGRAFICA_CAVI "
                DBSQL = DBSQL & "WHERE "
                Dim What_Field As String = vbNullString
                For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                    ' Only the last column omits the trailing "OR ". With columns A, B and C and
                    ' input X%, the clause reads [ANAGRAFICA_CAVI.A] LIKE 'X%' OR
                    ' [ANAGRAFICA_CAVI.B] LIKE 'X%' OR [ANAGRAFICA_CAVI.C] LIKE 'X%', followed by
                    ' ORDER BY.
                    If i = C1TrueDBGrid1.Columns.Count - 1 Then
                        What_Field = What_Field & "[ANAGRAFICA_CAVI." + C1TrueDBGrid1.Columns(i).DataField.ToString + "] LIKE '" & User_Input & "' "
                    Else
                        What_Field = What_Field & "[ANAGRAFICA_CAVI." + C1TrueDBGrid1.Columns(i).DataField.ToString + "] LIKE '" & User_Input & "' OR "
                    End If
                Next
                DBSQL = DBSQL + What_Field + "ORDER BY " + SearchField
                Load_DataBASE(DBSQL)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Prior and Next are Page Up and Page Down. Each of these keys can move the current
            ' cell, so the status is refreshed on key release, once the grid has moved.
            If e.KeyCode = Keys.Down Or
               e.KeyCode = Keys.Up Or
               e.KeyCode = Keys.Prior Or
               e.KeyCode = Keys.Next Or
               e.KeyCode = Keys.Left Or
               e.KeyCode = Keys.Right Or
               e.KeyCode = Keys.Home Or
               e.KeyCode = Keys.End Then Aggiorna_Dati_Griglia()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Dati_Griglia()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        ' Clipboard.SetText throws on an empty string. When the cell is blank, the clipboard is
        ' only cleared.
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Same write as Update_DataBASE, and it also disables the button once the dataset has no
    ''' pending changes.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
            Exit Sub


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click

        Try
            Application.DoEvents()
            Dim result As DialogResult

            ' Button2, No, is the default, so pressing Enter does not delete.
            result = MessageBox.Show("Do you want to delete all filtered data ?",
                                            "Zaldenix Info",
                                             MessageBoxButtons.YesNo,
                                             MessageBoxIcon.Question,
                                             MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If result = System.Windows.Forms.DialogResult.Yes Then

                ' The row count is read once at the start of the loop. Each pass selects row 0,
                ' deletes it and saves at once, and the remaining rows then move up. With three
                ' rows shown, three passes remove them one by one from the top, with three
                ' separate database writes.
                For i As Integer = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1
                    C1TrueDBGrid1.Row = 0
                    C1TrueDBGrid1.Delete()
                    SaveDBbutton_Click(sender, e)
                Next i
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")

            End If


            ' The cursor was set to wait before the answer was checked, so it is reset here for
            ' the No case too.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    ''' <summary>
    ''' Deleting through the navigator only marks the row as deleted in the dataset. Enabling the
    ''' save button lets the user write that change.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        SaveDBbutton.Enabled = True
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The setting is written before Show, so the value is already in place when Anag_REPORT
        ' loads.
        My.Settings.Anag_CORRENTI = "CAVI"
        Anag_REPORT.Show()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Pending edits are settled before the reload below replaces the dataset.
            Verifica_Modifiche_DataBASE()
            Dim User_Input As String = C1TrueDBGrid1.Columns("GRUPPO_CAVO").Value.ToString
            ' The LIKE carries no added wildcard, so only rows whose GRUPPO_CAVO equals the
            ' current row's value match. Quotes are doubled the same way as in the searches.
            Dim DBSQL As String = "Select * From ANAGRAFICA_CAVI WHERE GRUPPO_CAVO LIKE '" + Replace(User_Input, "'", "''") + "' ORDER BY ID"
            Load_DataBASE(DBSQL)
            '-----------Status -----------------------------------------------
            Aggiorna_Dati_Griglia()

            ' After the reload the current row is the first row of the filtered group, so this
            ' reads back the same group value that was filtered on.
            RibbonLabel4.Text = C1TrueDBGrid1.Columns("GRUPPO_CAVO").Value.ToString
            RibbonLabel3.Visible = True
            RibbonLabel4.Visible = True
            ToolStripButton5.Enabled = True

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try

            '-------------Test Select GROUP --------------------------

            If String.IsNullOrEmpty(My.Settings.ProjectNAME) = True Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            '-------------------------------------------------------------------
            Dim strConn As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB + ";Jet OLEDB:Database Password=" + My.Settings.ProjectNAME_ACCDB_PASS
            '-------------------------------------------------------------------

            '--------------------------------------------------------------------
            Application.DoEvents()

            '-------- Test Existing Group in the Project than Sing-----------------
            Dim DBSQL As String = " Select * From ANAGRAFICA_CAVI WHERE GRUPPO_CAVO LIKE '" + Replace(C1TrueDBGrid1.Columns("GRUPPO_CAVO").Value.ToString, "'", "''") + "' ORDER BY ID"
            ' Connects to the project database, not the form's own connection, to check whether
            ' the group is already there.
            Dim bgConnection As OleDbConnection = New OleDbConnection(strConn)
            bgConnection.Open()
            Dim bgDs As DataSet = New DataSet
            Try
                Dim bgDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(DBSQL, bgConnection)
                bgDataAdapter.Fill(bgDs, "ANAGRAFICA_CAVI")
            Finally
                bgConnection.Close()  ' Close DB Connection here
            End Try
            ' DBS_COUNT is the row count minus one, so -1 means no match. Any existing row stops
            ' the export, which keeps a group from being copied twice.
            Dim DBS_COUNT = bgDs.Tables("ANAGRAFICA_CAVI").Rows.Count - 1
            If DBS_COUNT <> -1 Then
                MsgBox("Existing GROUP in the current project system db  ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            '------insert Group in the project  -------------------------------------------
            Dim strConn2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + My.Application.Info.DirectoryPath + "\" + "PELRERIO_ANAGRAFICA.accdb"

            ' The statement runs on the local PELRERIO_ANAGRAFICA.accdb connection. It reads the
            ' group's rows from the local table and inserts them into the project database named
            ' in the bracketed path. Nineteen listed columns are copied and ID is left out, so the
            ' target table supplies its own.
            Dim DBSQL2 As String = "INSERT INTO [" + My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB + ";pwd=" + "<PROJECT_DB_PASSWORD>" + "].ANAGRAFICA_CAVI( GRUPPO_CAVO, CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO, DESCRIZIONE_CAVO1, DESCRIZIONE_CAVO2, DESCRIZIONE_CAVO3, GRUPPO_PREFERITO, VOLTS_RATING, TEMP_C, COLOR_CODE, INSULATION, JACKET, WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO ) SELECT ANAGRAFICA_CAVI.GRUPPO_CAVO, ANAGRAFICA_CAVI.CODICE_CAVO, ANAGRAFICA_CAVI.SEZIONE_CAVO, ANAGRAFICA_CAVI.TIPO_CAVO, ANAGRAFICA_CAVI.DIAMETRO_CAVO, ANAGRAFICA_CAVI.CODICE_FILO, ANAGRAFICA_CAVI.DESCRIZIONE_CAVO1, ANAGRAFICA_CAVI.DESCRIZIONE_CAVO2, ANAGRAFICA_CAVI.DESCRIZIONE_CAVO3 ,ANAGRAFICA_CAVI.GRUPPO_PREFERITO, ANAGRAFICA_CAVI.VOLTS_RATING, ANAGRAFICA_CAVI.TEMP_C, ANAGRAFICA_CAVI.COLOR_CODE, ANAGRAFICA_CAVI.INSULATION, ANAGRAFICA_CAVI.JACKET, ANAGRAFICA_CAVI.WP_TIPO_CAVO, ANAGRAFICA_CAVI.WP_TIPOLOGIA_CAVO, ANAGRAFICA_CAVI.WP_GRUPPO_PER_SEZIONE, ANAGRAFICA_CAVI.WP_FILI_CAVO FROM ANAGRAFICA_CAVI WHERE (((ANAGRAFICA_CAVI.GRUPPO_CAVO)='" + Replace(C1TrueDBGrid1.Columns("GRUPPO_CAVO").Value.ToString, "'", "''") + "'));"
            Dim CNcorrente2 As New OleDbConnection(strConn2)
            CNcorrente2.Open()
            Try
                Dim CMDcorrente2 As New OleDbCommand(DBSQL2, CNcorrente2)
                CMDcorrente2.ExecuteNonQuery()
            Finally
                CNcorrente2.Close()
            End Try

            MsgBox("Group Successfully exported to the database project ... ", MsgBoxStyle.Information, "Pelrerio Info")
            ' After a successful export the button stays disabled until the next group filter
            ' turns it on.
            ToolStripButton5.Enabled = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim currentMethodName As String = sf.Name
            Dim ErrResponse As Integer
            Dim MsgTitle As String = "DalroZo error information ..."
            Dim MsgText As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName + ")"
            ErrResponse = MsgBox(MsgText, MsgBoxStyle.Critical, MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgText)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_Click(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.Click

    End Sub
End Class
