Imports System.Data.OleDb
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Boolean field starts as False until something assigns it, so any check on this flag sees
    ''' False before that.
    ''' </summary>
    Private VERIFICA_LINGUAGGIO_PROGETTO As Boolean


#Region " Codice generato da Progettazione Windows Form "

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' Each stored text setting is turned into a check state by comparing it with "True", the same
    ''' text that the ribbon-minimise handler writes back. Any other stored value, empty included,
    ''' leaves the item unchecked.
    ''' </summary>
    Private Sub MDIParent1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The C.evo Config items show the stored choices.
            RibbonComboBox1.Text = My.Settings.BGA_AutoSizeColumnsMode
            RibbonComboBox2.Text = My.Settings.BGA_GridSelectionMode
            RibbonCheckBox1.Checked = (My.Settings.BGA_CableGridColorView = "True")
            RibbonCheckBox2.Checked = (My.Settings.BGA_CableColorFromRevision = "True")
            RibbonCheckBox3.Checked = (My.Settings.BGA_CableRowColorFromCheck = "True")
            RibbonCheckBox5.Checked = (My.Settings.BGA_MinimizeRIBBON = "True")
            ' Unlike the items above, this setting goes straight into Checked with no string
            ' comparison.
            RibbonCheckBox6.Checked = My.Settings.ProjectNAME_NETWORK_VERSION
            ' The two labels change only when the network setting is on at load. Otherwise they
            ' keep the text they were given at design time.
            If RibbonCheckBox6.Checked Then ToolStripStatusLabel17.Text = "(Network version)" : Label1.Text = "www.cablevendor.example - Network version"
            ' The handler is attached at load and not through a Handles clause, so child
            ' activations only reach it from this point on.
            AddHandler Me.MdiChildActivate, AddressOf MDIParent1_MdiChildActivate
            ' Passing Nothing leaves the recent list as it is. The call only creates the
            ' collection if it is missing and writes the four recent captions, so later handlers
            ' can index the list without a null check.
            AggiornaRecenti(Nothing)
        Catch ex As Exception
            ' A StackFrame built with no arguments describes the method that is running. The error
            ' text therefore names this handler, and every other handler repeats the same pattern.
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

#Region "File: New, Open, Close, recent projects, Info"
    ''' <summary>New: a folder and a name; makes &lt;name&gt;.dan and &lt;name&gt;.accdb from the project schema and opens it.</summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        ' The new project is created in this order: the .dan file, an empty .accdb, the schema run
        ' from project.sql, and then the same opening path that File > Open uses.
        Try
            ' Overwrite prompting is off because existence is decided by the .accdb check below,
            ' not by the .dan file the dialog returns.
            Dim dlg As New SaveFileDialog With {.Title = "New project", .Filter = "DalroZo project (*.dan)|*.dan", .DefaultExt = "dan", .OverwritePrompt = False}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            Dim cartella As String = Path.GetDirectoryName(dlg.FileName)
            Dim nome As String = Path.GetFileNameWithoutExtension(dlg.FileName)
            ' Only the database file counts as an existing project. A folder holding just a .dan
            ' of that name passes this check, and the next write replaces that .dan file.
            If File.Exists(cartella & "\" & nome & ".accdb") Then
                MsgBox("The project " & nome & " already exists ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The .dan file holds only the project name and a line break. ApriProgetto uses
            ' nothing but its path, splitting it into folder and name.
            File.WriteAllText(cartella & "\" & nome & ".dan", nome & vbCrLf)
            ' The handle that File.Create returns is closed at once, so the file is free when the
            ' OLE DB provider opens it on the next lines.
            File.Create(cartella & "\" & nome & ".accdb").Close()
            ' The empty password here matches the ProjectNAME_ACCDB_PASS cleared below, so the
            ' connection string that ApriProgetto builds points to the same file with the same
            ' password.
            Dim conn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & cartella & "\" & nome & ".accdb;Jet OLEDB:Database Password=")
            conn.Open()
            ' The whole project.sql text, read from the application folder, is sent as a single
            ' command in one ExecuteNonQuery call.
            Dim cmd As New OleDbCommand(File.ReadAllText(My.Application.Info.DirectoryPath & "\" & "project.sql"), conn)
            cmd.ExecuteNonQuery()
            conn.Close()

            ' The password is cleared before ApriProgetto because ApriProgetto appends this
            ' setting to the connection string it builds.
            My.Settings.ProjectNAME_ACCDB_PASS = ""
            ApriProgetto(Path.Combine(cartella, nome & ".dan"))
            ' The wait cursor is reset here only on success. On an exception, MostraErrore resets
            ' it.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton2_Click(sender As Object, e As EventArgs) Handles RibbonButton2.Click
        Try
            Dim dlg As New OpenFileDialog With {.Title = "Open project", .Filter = "DalroZo project (*.dan)|*.dan", .DefaultExt = "dan"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' ApriProgetto closes any project that is already open before it switches, so no extra
            ' check is needed here.
            ApriProgetto(dlg.FileName)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton67_Click(sender As Object, e As EventArgs) Handles RibbonButton67.Click
        Try
            ' When no project is open, ProgettoAperto shows its own message and this does nothing
            ' more.
            If ProgettoAperto() Then ChiudiProgetto()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Last editing project and Recent1..4 reopen the projects that Open stored, newest first.</summary>
    Private Sub RibbonButtonRecent_Click(sender As Object, e As EventArgs) Handles RibbonButton8.Click, RibbonButton63.Click, RibbonButton64.Click, RibbonButton65.Click, RibbonButton66.Click
        Try
            ' The four Recent buttons map to indexes 0 to 3. "Last editing project"
            ' (RibbonButton8) is not in the array, so IndexOf returns -1, which becomes 0 below.
            ' It therefore reopens the newest entry, exactly as Recent1 does.
            Dim i As Integer = Array.IndexOf(New Object() {RibbonButton63, RibbonButton64, RibbonButton65, RibbonButton66}, sender)
            If i < 0 Then i = 0
            ' Recent_PROJECTS is never Nothing here because the Load handler ran AggiornaRecenti
            ' first. For example, with two stored paths, Recent3 (i = 2) gives 2 <= 2 and shows
            ' the message.
            If My.Settings.Recent_PROJECTS.Count <= i Then
                MsgBox("No project to reopen ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
            ElseIf Not File.Exists(My.Settings.Recent_PROJECTS(i)) Then
                MsgBox("Project not found:" & vbCrLf & My.Settings.Recent_PROJECTS(i), MsgBoxStyle.Exclamation, "Pelrerio Info")
            Else
                ApriProgetto(My.Settings.Recent_PROJECTS(i))
            End If
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton90_Click(sender As Object, e As EventArgs) Handles RibbonButton90.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' The revision line uses the four status-bar labels, so a missing revision reads "**".
            ' The reel revision (REV_rm) has no label and does not appear.
            MsgBox("Project: " & My.Settings.ProjectNAME & vbCrLf &
                   "Folder: " & My.Settings.ProjectNAME_FOLDER & vbCrLf &
                   "Database: " & My.Settings.ProjectNAME_ACCDB & vbCrLf &
                   "Rev.: " & ToolStripStatusLabel6.Text & " / " & ToolStripStatusLabel8.Text & " / " & ToolStripStatusLabel10.Text & " / " & ToolStripStatusLabel12.Text & vbCrLf & vbCrLf &
                   "Customer: " & My.Settings.Project_Info_CUSTOMER & vbCrLf &
                   "Job: " & My.Settings.Project_Info_JOB & vbCrLf &
                   "Description: " & My.Settings.Project_Info_DESCRIPTION, MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton16_Click(sender As Object, e As EventArgs) Handles RibbonButton16.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' A new modal instance is created on each click, so the dialog always starts from its
            ' own initialisation.
            Dim info As New PRJ_Project_INFO
            info.ShowDialog(Me)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Sets the current project (settings, connection string, revisions) from its .dan file.</summary>
    Friend Sub ApriProgetto(ByVal dan As String)
        ' Any open project is closed first, even when the same file is reopened. Its child windows
        ' are closed and its CLOSE event is logged under the old name before the settings are
        ' overwritten.
        If Not String.IsNullOrEmpty(My.Settings.ProjectNAME) Then ChiudiProgetto()

        My.Settings.ProjectNAME = Path.GetFileNameWithoutExtension(dan)
        My.Settings.ProjectNAME_FOLDER = Path.GetDirectoryName(dan)
        My.Settings.ProjectNAME_ACCDB = My.Settings.ProjectNAME & ".accdb"
        ' The password comes from whatever ProjectNAME_ACCDB_PASS holds at this moment. New
        ' project clears it, while Open keeps the value left by earlier use.
        My.Settings.BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS

        ' The current revisions are the last rows of the title-block tables, as the revision windows publish them.
        My.Settings.REV_tc = UltimaRevisione("CARTIGLIO_TABELLA_CAVI")
        ' There is no handler in this method. If one of these reads throws, for example because a
        ' title-block table is missing, the exception reaches the caller's Catch with the name,
        ' folder and connection string already set.
        My.Settings.REV_ti = UltimaRevisione("CARTIGLIO_TABELLA_INTERCONNESSIONI")
        My.Settings.REV_tp = UltimaRevisione("CARTIGLIO_TABELLA_PASSERELLE")
        My.Settings.REV_tt = UltimaRevisione("CARTIGLIO_TABELLA_TUBI")
        My.Settings.REV_rm = UltimaRevisione("CARTIGLIO_TABELLA_BOBINE")
        ' "**" stands for "no revision" in the status bar. ChiudiProgetto writes the same text
        ' when it resets the labels.
        ToolStripStatusLabel6.Text = If(My.Settings.REV_tc = "", "**", My.Settings.REV_tc)
        ToolStripStatusLabel8.Text = If(My.Settings.REV_ti = "", "**", My.Settings.REV_ti)
        ToolStripStatusLabel10.Text = If(My.Settings.REV_tp = "", "**", My.Settings.REV_tp)
        ToolStripStatusLabel12.Text = If(My.Settings.REV_tt = "", "**", My.Settings.REV_tt)

        Me.Text = "DalroZo - " & My.Settings.ProjectNAME
        ' The recent list is updated only after all five revision reads have succeeded, so a
        ' project that fails to open is not recorded as recent.
        AggiornaRecenti(dan)
        RegistrazioneEVENTO("OPEN " & My.Settings.ProjectNAME)
    End Sub

    ''' <summary>
    ''' This returns the REVISIONE of the row with the highest ID, or "" when the table is empty.
    ''' The adapter's Fill opens and closes the connection itself. For example, rows with ID 1, 2
    ''' and 3 carrying A, B and C return "C". A Null REVISIONE gives "" through DBNull.ToString and
    ''' so also reads as no revision.
    ''' </summary>
    Private Function UltimaRevisione(ByVal tabella As String) As String
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter("SELECT REVISIONE FROM " & tabella & " ORDER BY ID", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
        da.Fill(ds, tabella)
        Dim dt As DataTable = ds.Tables(tabella)
        If dt.Rows.Count = 0 Then Return ""
        Return dt.Rows(dt.Rows.Count - 1)("REVISIONE").ToString
    End Function

    Private Sub ChiudiProgetto()
        ' MdiChildren returns an array, so closing children inside the loop does not disturb the
        ' iteration. Children are closed before the settings they read are cleared.
        For Each figlio As Form In Me.MdiChildren
            figlio.Close()
        Next
        ' The event is logged before ProjectNAME is cleared, so the message still carries the
        ' project name.
        RegistrazioneEVENTO("CLOSE " & My.Settings.ProjectNAME)

        ' An empty ProjectNAME is the "no project open" state that ProgettoAperto, ApriProgetto
        ' and FormClosed all test.
        My.Settings.ProjectNAME = ""
        My.Settings.ProjectNAME_FOLDER = ""
        My.Settings.ProjectNAME_ACCDB = ""
        My.Settings.BGA_PRJ_strConn = ""
        My.Settings.REV_tc = ""
        My.Settings.REV_ti = ""
        My.Settings.REV_tp = ""
        My.Settings.REV_tt = ""
        My.Settings.REV_rm = ""
        ToolStripStatusLabel6.Text = "**"
        ToolStripStatusLabel8.Text = "**"
        ToolStripStatusLabel10.Text = "**"
        ToolStripStatusLabel12.Text = "**"
        Me.Text = "DalroZo"
    End Sub

    ''' <summary>Puts the project just opened first in the recent list (at most four) and shows the list.</summary>
    Private Sub AggiornaRecenti(ByVal dan As String)
        ' The setting can be Nothing when it has never been saved. It is created here so the
        ' Remove, Insert and Count calls below are valid.
        If My.Settings.Recent_PROJECTS Is Nothing Then My.Settings.Recent_PROJECTS = New Specialized.StringCollection
        If dan IsNot Nothing Then
            ' Removing before inserting moves an existing entry to the front instead of
            ' duplicating it. For example, [B, A, C] followed by opening A gives [A, B, C]. The
            ' comparison is on the exact path string.
            My.Settings.Recent_PROJECTS.Remove(dan)
            My.Settings.Recent_PROJECTS.Insert(0, dan)
            ' The list is capped at four by dropping from index 4 onward. For example, [N, A, B,
            ' C, D] becomes [N, A, B, C].
            While My.Settings.Recent_PROJECTS.Count > 4
                My.Settings.Recent_PROJECTS.RemoveAt(4)
            End While
            ' Assigned again, so that Save writes the list changed in place (Mono writes an unassigned setting as its default).
            My.Settings.Recent_PROJECTS = My.Settings.Recent_PROJECTS
        End If
        ' These are the four recent items, in the same order as the indexes used by
        ' RibbonButtonRecent_Click.
        Dim voci() As C1.Win.C1Ribbon.RibbonButton = {RibbonButton63, RibbonButton64, RibbonButton65, RibbonButton66}
        For i As Integer = 0 To voci.Length - 1
            ' A slot with a stored path shows the file name without its extension. An empty slot
            ' shows its default caption. For example, with one path, the captions are that name,
            ' then Recent2, Recent3 and Recent4.
            voci(i).Text = If(i < My.Settings.Recent_PROJECTS.Count, Path.GetFileNameWithoutExtension(My.Settings.Recent_PROJECTS(i)), "Recent" & (i + 1))
        Next
    End Sub

    Private Function ProgettoAperto() As Boolean
        ' The message is shown here so that each caller only needs to exit when this returns
        ' False.
        If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
            MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "JOB database tools"
    ''' <summary>
    ''' All child windows are closed first, so none of them is still using the database during
    ''' compaction. A False result from the compaction call is reported as the database being in
    ''' use.
    ''' </summary>
    Private Sub RibbonButton5_Click(sender As Object, e As EventArgs) Handles RibbonButton5.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            For Each figlio As Form In Me.MdiChildren
                figlio.Close()
            Next
            If CalraRio.TORMEDOR_Managment_DB.CompattaDB_Pelrerio(My.Settings.ProjectNAME, My.Settings.ProjectNAME_FOLDER, My.Settings.ProjectNAME_ACCDB, My.Settings.ProjectNAME_ACCDB_PASS) = True Then
                MsgBox("Database Successfully Compacted ", vbInformation, "Pelrerio Info")
            Else
                MsgBox("Database not compacted: it is in use ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
            End If
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton46_Click(sender As Object, e As EventArgs) Handles RibbonButton46.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' The confirmation message appears only if the database check returns without
            ' throwing. Otherwise the Catch shows the error.
            CalraRio.TORMEDOR_Managment_DB.AggiornaDB_Pelrerio(My.Settings.ProjectNAME_FOLDER, My.Settings.ProjectNAME_ACCDB, My.Settings.ProjectNAME_ACCDB_PASS)
            MsgBox("JOB database checked ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton47_Click(sender As Object, e As EventArgs) Handles RibbonButton47.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            Dim ds As New DataSet
            ' Ordered by ID, the last row filled is the most recent version record, and only that
            ' row is shown.
            Dim da As New OleDbDataAdapter("SELECT * FROM PELRERIO_VERSION ORDER BY ID", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            da.Fill(ds, "PELRERIO_VERSION")
            Dim dt As DataTable = ds.Tables("PELRERIO_VERSION")
            If dt.Rows.Count = 0 Then
                MsgBox("No version recorded in the JOB database ...", MsgBoxStyle.Information, "Pelrerio Info")
            Else
                Dim r As DataRow = dt.Rows(dt.Rows.Count - 1)
                ' The four version parts are joined with dots. A Null part becomes empty text,
                ' which leaves two dots next to each other.
                MsgBox("Job Version: " & r("VER_1").ToString & "." & r("VER_2").ToString & "." & r("VER_3").ToString & "." & r("VER_4").ToString & vbCrLf &
                       "Database: " & r("VER_ACCDB").ToString & vbCrLf & r("VER_DATA").ToString & " " & r("VER_NOTE").ToString, MsgBoxStyle.Information, "Pelrerio Info")
            End If
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton69_Click(sender As Object, e As EventArgs) Handles RibbonButton69.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' Only the stored password and the connection string change here. The connection
            ' string is rebuilt with an empty password, and the database file itself is not
            ' modified.
            My.Settings.ProjectNAME_ACCDB_PASS = ""
            My.Settings.BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password="
            MsgBox("Database password cleared ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton70_Click(sender As Object, e As EventArgs) Handles RibbonButton70.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' With NETWORK_USERS emptied, the active-user count reads 0. The board check in
            ' RibbonButton17_Click also finds no session that could block a board.
            EseguiSQL("DELETE * FROM NETWORK_USERS; ")
            MsgBox("USER db list deleted ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton71_Click(sender As Object, e As EventArgs) Handles RibbonButton71.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' Any answer other than Yes stops here, before any window is closed or any row
            ' deleted.
            If MsgBox("Delete all data of the current JOB " & My.Settings.ProjectNAME & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Pelrerio Info") <> MsgBoxResult.Yes Then Exit Sub
            For Each figlio As Form In Me.MdiChildren
                figlio.Close()
            Next
            ' The tables are emptied one call at a time, each on its own connection and with no
            ' shared transaction. If one DELETE fails, the loop stops and the tables before it
            ' stay empty. Catalogue, revision and drawing tables are not touched.
            For Each tabella As String In {"TABELLA_CAVI", "TABELLA_INTERCONNESSIONI", "TABELLA_RIEMPIMENTI", "TABELLA_PERCORSI", "TABELLA_BOBINE", "TABELLA_BILL_OF_MATERIAL", "TABELLA_PLANT_UNIT"}
                EseguiSQL("DELETE * FROM " & tabella)
            Next
            RegistrazioneEVENTO("DELETE ALL DATA " & My.Settings.ProjectNAME)
            MsgBox("All data of the current JOB deleted ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each call opens its own connection. The Finally block closes that connection even when the
    ''' command throws, and the exception then reaches the caller's Catch.
    ''' </summary>
    Private Sub EseguiSQL(ByVal sql As String)
        Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
        conn.Open()
        Try
            Dim cmd As New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub
#End Region

#Region "Window, status bar, ribbon, exit"
    ''' <summary>
    ''' One handler serves the four layout buttons. The identity of the sender picks the layout, and
    ''' any other sender does nothing.
    ''' </summary>
    Private Sub RibbonButtonWindow_Click(sender As Object, e As EventArgs) Handles RibbonButton76.Click, RibbonButton77.Click, RibbonButton78.Click, RibbonButton80.Click
        If sender Is RibbonButton76 Then Me.LayoutMdi(MdiLayout.Cascade)
        If sender Is RibbonButton77 Then Me.LayoutMdi(MdiLayout.TileVertical)
        If sender Is RibbonButton78 Then Me.LayoutMdi(MdiLayout.TileHorizontal)
        If sender Is RibbonButton80 Then Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    ''' <summary>
    ''' Only the windows close. The project settings stay, so the project remains open.
    ''' </summary>
    Private Sub RibbonButton79_Click(sender As Object, e As EventArgs) Handles RibbonButton79.Click
        For Each figlio As Form In Me.MdiChildren
            figlio.Close()
        Next
    End Sub

    ''' <summary>
    ''' This runs on Click, not CheckedChanged, so only user clicks toggle the status bar. The
    ''' choice is not stored anywhere.
    ''' </summary>
    Private Sub RibbonCheckBox4_Click(sender As Object, e As EventArgs) Handles RibbonCheckBox4.Click
        StatusStrip.Visible = RibbonCheckBox4.Checked
    End Sub

    ''' <summary>Minimise ribbon: stored like the other C.evo Config items (setting and sixth line of Pelrerio.cfg).</summary>
    Private Sub RibbonCheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles RibbonCheckBox5.CheckedChanged
        ' Any change of the check state, from the user, from the Load handler or from a
        ' double-click on the ribbon, rewrites the whole configuration file.
        Try
            C1Ribbon1.Minimized = RibbonCheckBox5.Checked
            My.Settings.BGA_MinimizeRIBBON = If(RibbonCheckBox5.Checked, "True", "False")

            ' File number 1 is used, and Output mode truncates Pelrerio.cfg before writing.
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
            ' The line order is fixed: five grid settings, the ribbon setting as the sixth line,
            ' then 24 SPARE lines, for 30 lines in all.
            Print(1, My.Settings.BGA_AutoSizeColumnsMode & vbNewLine)
            Print(1, My.Settings.BGA_GridSelectionMode & vbNewLine)
            Print(1, My.Settings.BGA_CableGridColorView & vbNewLine)
            Print(1, My.Settings.BGA_CableColorFromRevision & vbNewLine)
            Print(1, My.Settings.BGA_CableRowColorFromCheck & vbNewLine)
            Print(1, My.Settings.BGA_MinimizeRIBBON & vbNewLine)
            For i As Integer = 1 To 24
                Print(1, "SPARE" & vbNewLine)
            Next
            FileClose(1)
        Catch ex As Exception
            ' The file number is released here as well, so a failure while writing does not leave
            ' number 1 open for the next save.
            FileClose(1)
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub C1Ribbon1_DoubleClick(sender As Object, e As EventArgs) Handles C1Ribbon1.DoubleClick
        ' Toggling Checked raises CheckedChanged, so a double-click on the ribbon both minimises
        ' it and saves the choice to the settings and the file.
        RibbonCheckBox5.Checked = Not RibbonCheckBox5.Checked
    End Sub

    Private Sub RibbonButton9_Click(sender As Object, e As EventArgs) Handles RibbonButton9.Click
        ' Close runs FormClosed, and with it ChiudiProgetto, before it returns. Save therefore
        ' writes settings in which the project fields are already empty.
        Me.Close()
        My.Settings.Save()
    End Sub

    ''' <summary>Closing the main window closes the project as File > Close does, so the next one starts with none.</summary>
    Private Sub MDIParent1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The guard avoids a CLOSE event with an empty name when no project is open.
        If Not String.IsNullOrEmpty(My.Settings.ProjectNAME) Then ChiudiProgetto()
    End Sub
#End Region

#Region "Revisions"
    ''' <summary>Project Management > Revision: the title-block tables of the project documents and the reference drawings.</summary>
    Private Sub RibbonButtonRevision_Click(sender As Object, e As EventArgs) Handles RibbonButton28.Click, RibbonButton29.Click, RibbonButton30.Click, RibbonButton31.Click, RibbonButton32.Click, RibbonButton33.Click, RibbonButton34.Click
        ' These are the default form instances, so a second click shows the same window again.
        ' Once a window has been closed, the next access gets a new instance.
        Try
            If Not ProgettoAperto() Then Exit Sub
            Dim figlio As Form
            ' Any sender not matched above, meaning RibbonButton34, falls through to the reference
            ' drawings.
            If sender Is RibbonButton28 Then
                figlio = PRJ_Revisione_CAVIevo
            ElseIf sender Is RibbonButton29 Then
                figlio = PRJ_Revisione_INTERCevo
            ElseIf sender Is RibbonButton30 Then
                figlio = PRJ_Revisione_PASSevo
            ElseIf sender Is RibbonButton31 Then
                figlio = PRJ_Revisione_TUBIevo
            ElseIf sender Is RibbonButton32 Then
                figlio = PRJ_Revisione_INSTALLAZIONECAVIevo
            ElseIf sender Is RibbonButton33 Then
                figlio = PRJ_Revisione_BOBINEevo
            Else
                figlio = PRJ_ReferenceDRAWINGS
            End If
            figlio.MdiParent = Me
            ' Dock Fill makes each window cover the whole client area of the main window.
            figlio.Dock = DockStyle.Fill
            figlio.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub
#End Region

#Region "Tools"
    ''' <summary>Import > Eplan, Split project, Project event management, Project statistics data and Tools (hardware information).</summary>
    Private Sub RibbonButtonTools_Click(sender As Object, e As EventArgs) Handles RibbonButton7.Click, RibbonButton89.Click, RibbonButton62.Click, RibbonButton68.Click, RibbonButton72.Click
        Try
            ' The hardware information needs no project.
            If sender IsNot RibbonButton72 AndAlso Not ProgettoAperto() Then Exit Sub
            Dim figlio As Form
            If sender Is RibbonButton7 Then
                figlio = PRJ_Import_EPLAN
            ElseIf sender Is RibbonButton89 Then
                figlio = PRJ_Split_PROJECT
            ElseIf sender Is RibbonButton62 Then
                figlio = TORMEDOR_Events
            ElseIf sender Is RibbonButton68 Then
                figlio = BGA_Statistics
            Else
                figlio = TORMEDOR_SystemINFO
            End If
            figlio.MdiParent = Me
            figlio.Dock = DockStyle.Fill
            figlio.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub
#End Region

#Region "Filling"
    ''' <summary>Filling: the routing of the cables through the trays, with the cable, cabletray and conduit revisions set.</summary>
    Private Sub RibbonButton53_Click(sender As Object, e As EventArgs) Handles RibbonButton53.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' The checks run in the order cable, cabletray, conduit, and only the first missing
            ' revision is reported. The interconnection and reel revisions are not required.
            If String.IsNullOrEmpty(My.Settings.REV_tc) Then
                MsgBox("Insert rev. cable to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            ElseIf String.IsNullOrEmpty(My.Settings.REV_tp) Then
                MsgBox("Insert rev. cabletray to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            ElseIf String.IsNullOrEmpty(My.Settings.REV_tt) Then
                MsgBox("Insert rev. conduit to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If
            PRJ_Tabella_RIEMPIMENTIevo.MdiParent = Me
            PRJ_Tabella_RIEMPIMENTIevo.Dock = DockStyle.Fill
            PRJ_Tabella_RIEMPIMENTIevo.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>How many users are connected to the project on the server (active NETWORK_USERS rows).</summary>
    Private Function VER_num_UTENTI_NETWORKversion_LocalFilling() As Integer
        ' On any error this shows the message and returns 0, so the result cannot tell a failed
        ' read from a project with no users.
        Try
            Dim utenti As New DataSet
            ' Only rows flagged active are counted. Inactive rows stay in the table and do not
            ' count.
            Dim da As New OleDbDataAdapter("SELECT * FROM NETWORK_USERS WHERE NETWORK_USERS.NETUSER_ACTIVE = TRUE", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            da.Fill(utenti, "NETWORK_USERS")
            Return utenti.Tables("NETWORK_USERS").Rows.Count
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
            Return 0
        End Try
    End Function

    ''' <summary>Project Prints: Cable tray filling list (&lt;project&gt;_TP.pdf) and Conduit filling list (&lt;project&gt;_TT.pdf).</summary>
    Private Sub RibbonButton39_Click(sender As Object, e As EventArgs) Handles RibbonButton39.Click, RibbonButton40.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' The sender picks the suffix: RibbonButton40 gives _TT.pdf, and any other sender
            ' gives _TP.pdf. The file is written in the project folder.
            Dim File_PDF As String = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & If(sender Is RibbonButton40, "_TT.pdf", "_TP.pdf")
            If sender Is RibbonButton40 Then
                BGA_rep.REPORT_Percorsi_evo.ReportPDF_CONDUITFILLINGLIST(File_PDF, False)
            Else
                BGA_rep.REPORT_Percorsi_evo.ReportPDF_CABLETRAYFILLINGLIST(File_PDF, False)
            End If
            ' The cursor is reset before the success message. On an error, MostraErrore resets it.
            Me.Cursor = Cursors.Default
            MsgBox("Export to PDF: " & File_PDF & " successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub
#End Region

#Region "Catalogues"
    ''' <summary>C.evo db System: the library catalogues of cabletray, cable and wire types (no project needed).</summary>
    Private Sub RibbonButtonCevo_Click(sender As Object, e As EventArgs) Handles RibbonButton13.Click, RibbonButton14.Click, RibbonButton15.Click
        Try
            ' The three tests are independent. Since the sender is a single button, at most one
            ' catalogue opens.
            If sender Is RibbonButton13 Then MostraCatalogo(Anag_PERCORSIevo)
            If sender Is RibbonButton14 Then MostraCatalogo(Anag_CAVIevo)
            If sender Is RibbonButton15 Then MostraCatalogo(Anag_FILIevo)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Project db System: the project's own catalogues and the cable code tools.</summary>
    Private Sub RibbonButtonPrj_Click(sender As Object, e As EventArgs) Handles RibbonButton10.Click, RibbonButton11.Click, RibbonButton12.Click, RibbonButton95.Click, RibbonButton22.Click
        Try
            ' Unlike the C.evo catalogues above, these windows require an open project because
            ' they read its database.
            If Not ProgettoAperto() Then Exit Sub
            If sender Is RibbonButton10 Then MostraCatalogo(PRJ_Anag_PERCORSIevo)
            If sender Is RibbonButton11 Then MostraCatalogo(PRJ_Anag_CAVIevo)
            If sender Is RibbonButton12 Then MostraCatalogo(PRJ_Anag_FILIevo)
            If sender Is RibbonButton95 Then MostraCatalogo(PRJ_Anag_CAVI_GLOBALE)
            If sender Is RibbonButton22 Then MostraCatalogo(PRJ_Anag_CAVI_NULLI)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' This is the shared dock-and-show step. It makes the form an MDI child, fills the client area
    ''' and shows it.
    ''' </summary>
    Private Sub MostraCatalogo(ByVal catalogo As Form)
        catalogo.MdiParent = Me
        catalogo.Dock = DockStyle.Fill
        catalogo.Show()
    End Sub
#End Region

#Region "Work progress"
    ''' <summary>WP Cables / WP Cabletray: the work-progress windows of the project, docked in the main window.</summary>
    Private Sub RibbonButtonWP_Click(sender As Object, e As EventArgs) Handles RibbonButton20.Click, RibbonButton97.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' The CType gives both branches of If a common type, Form. Without it, the two
            ' different form types would not resolve to one result type.
            Dim finestra As Form = If(sender Is RibbonButton20, CType(PRJ_Work_PROGRESSevo, Form), PRJ_Work_PROGRESS_PERCORSIevo)
            finestra.MdiParent = Me
            finestra.Dock = DockStyle.Fill
            finestra.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Plant Unit / Reel: the plainest editors of TABELLA_PLANT_UNIT and TABELLA_BOBINE.</summary>
    Private Sub RibbonButtonTabelle_Click(sender As Object, e As EventArgs) Handles RibbonButton98.Click, RibbonButton21.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' A new instance is created per click, with the table name and title passed in. Two
            ' clicks therefore give two separate windows, unlike the default instances used
            ' elsewhere.
            Dim finestra As Form = If(sender Is RibbonButton98, New PRJ_Tabella_SEMPLICE("TABELLA_PLANT_UNIT", "Plant Unit"), New PRJ_Tabella_SEMPLICE("TABELLA_BOBINE", "Reel"))
            finestra.MdiParent = Me
            finestra.Dock = DockStyle.Fill
            finestra.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Bill of Material: the report of TABELLA_BILL_OF_MATERIAL.</summary>
    Private Sub RibbonButton23_Click(sender As Object, e As EventArgs) Handles RibbonButton23.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' The setting is written before the report window is created and shown, so the report
            ' name is already in place when the window starts.
            My.Settings.BGA_Bill_of_MATERIAL_REPORT = "PRJ_Bill_of_MATERIAL_BOM-TC"
            Dim stampa As New PRJ_Bill_of_MATERIAL_REPORT
            stampa.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Summary Document: the cable / cabletray quantities, ordered by code.</summary>
    Private Sub RibbonButtonSummary_Click(sender As Object, e As EventArgs) Handles RibbonButton43.Click, RibbonButton44.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' RibbonButton43 selects the cable summary, and any other sender the cabletray
            ' summary. The setting is stored before the window is created.
            My.Settings.Summary_PRINTOUTS = If(sender Is RibbonButton43, "Summ_PRINT-CABLE-Order_CODE", "Summ_PRINT-CABLETRAY-Order_CODE")
            Dim stampa As New PRJ_Summary_PRINTOUTS
            stampa.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>CSV Report Qt. interconnection: for each cable, the interconnections filled in at its start and at its end.</summary>
    Private Sub RibbonButton45_Click(sender As Object, e As EventArgs) Handles RibbonButton45.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim ds As New DataSet
            ' The LEFT JOIN keeps cables that have no interconnections. Count skips Null, so each
            ' count includes only rows whose field is non-empty. For example, a cable with three
            ' interconnections, two with a start and one with an end, gets 2 and 1. A cable with
            ' none gets one joined row of Nulls, which gives 0 and 0.
            Dim da As New OleDbDataAdapter("SELECT TABELLA_CAVI.CAVO, TABELLA_CAVI.CODICE_CAVO, TABELLA_CAVI.DA_QUADRO, TABELLA_CAVI.A_QUADRO, " &
                "Count(IIf(TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE <> '', 1, Null)) AS N_PARTENZA, Count(IIf(TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE <> '', 1, Null)) AS N_ARRIVO " &
                "FROM TABELLA_CAVI LEFT JOIN TABELLA_INTERCONNESSIONI ON TABELLA_CAVI.CAVO = TABELLA_INTERCONNESSIONI.CAVO " &
                "GROUP BY TABELLA_CAVI.CAVO, TABELLA_CAVI.CODICE_CAVO, TABELLA_CAVI.DA_QUADRO, TABELLA_CAVI.A_QUADRO ORDER BY TABELLA_CAVI.CAVO", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            da.Fill(ds, "QT")

            Dim nomeFile As String = My.Settings.ProjectNAME & " (Report Qt. interconnection).csv"
            ' FileClose with no arguments closes every file opened with FileOpen, so number 1 is
            ' free before it is reused.
            FileClose()
            FileOpen(1, My.Settings.ProjectNAME_FOLDER & "\" & nomeFile, OpenMode.Output, , , -1)
            ' The header begins with ";", giving an empty first column that lines up with the
            ' leading ";" of each row. The last two headings label the N_PARTENZA and N_ARRIVO
            ' counts.
            Print(1, ";CAVO;CODICE_CAVO;DA_QUADRO;A_QUADRO;PARTENZA_CONNESSIONE;ARRIVO_CONNESSIONE" & vbCrLf)
            For Each riga As DataRow In ds.Tables("QT").Rows
                ' ItemArray follows the SELECT order: CAVO, CODICE_CAVO, DA_QUADRO, A_QUADRO,
                ' N_PARTENZA, N_ARRIVO. Null fields are written as empty text between the
                ' separators.
                Print(1, ";" & String.Join(";", riga.ItemArray) & vbCrLf)
            Next
            FileClose(1)
            Me.Cursor = Cursors.Default
            MsgBox("Export to " & nomeFile & " successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            ' This releases the output file if the failure happened while it was open.
            FileClose()
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>XML Project: the project's tables with their rows (and schema) in &lt;project&gt;.xml beside the project.</summary>
    Private Sub RibbonButton49_Click(sender As Object, e As EventArgs) Handles RibbonButton49.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' The DataSet name becomes the root element of the XML file.
            Dim ds As New DataSet(My.Settings.ProjectNAME)
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            ' Each table becomes one DataTable named after it. If any table is missing, Fill
            ' throws and no file is written, because WriteXml runs only after the loop.
            For Each tabella As String In {"TABELLA_CAVI", "TABELLA_INTERCONNESSIONI", "TABELLA_RIEMPIMENTI", "TABELLA_PERCORSI", "CAPITOLI_TABELLA_CAVI",
                                           "ANAGRAFICA_CAVI", "ANAGRAFICA_FILI", "ANAGRAFICA_PERCORSI", "ANAGRAFICA_BOBINE", "TABELLA_BOBINE", "TABELLA_PLANT_UNIT",
                                           "TABELLA_BILL_OF_MATERIAL", "REFERENCE_DRAWINGS", "CARTIGLIO_TABELLA_CAVI", "CARTIGLIO_TABELLA_INTERCONNESSIONI",
                                           "CARTIGLIO_TABELLA_PASSERELLE", "CARTIGLIO_TABELLA_TUBI", "CARTIGLIO_TABELLA_BOBINE", "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI"}
                ' All the adapters share one closed connection, and each Fill opens and closes it.
                Dim da As New OleDbDataAdapter("SELECT * FROM " & tabella, conn)
                da.Fill(ds, tabella)
            Next
            ' WriteSchema puts the inline schema before the rows, so column types travel with the
            ' data.
            ds.WriteXml(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & ".xml", XmlWriteMode.WriteSchema)
            Me.Cursor = Cursors.Default
            MsgBox("Export to " & My.Settings.ProjectNAME & ".xml successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Reel Management, Table of reel and Cable installation prints: nothing in this version fills or shows them.</summary>
    Private Sub RibbonButtonBobine_Click(sender As Object, e As EventArgs) Handles RibbonButton24.Click, RibbonButton41.Click, RibbonButton42.Click
        ' All three items share this message and do nothing else.
        MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
    End Sub
#End Region

#Region "Cables"
    ''' <summary>Network REF. Board: the board (or board|terminal strip) the user works on in the network version,
    ''' refused when another session is active on it, and registered on the user's row, as the cable table does.</summary>
    Private Sub RibbonButton17_Click(sender As Object, e As EventArgs) Handles RibbonButton17.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            Dim ds As New DataSet
            ' Null boards are excluded, and the distinct list is shown comma-separated in the
            ' prompt as a reminder.
            Dim da As New OleDbDataAdapter("SELECT DISTINCT QUADRO_RIFERIMENTO FROM TABELLA_CAVI WHERE QUADRO_RIFERIMENTO IS NOT NULL ORDER BY QUADRO_RIFERIMENTO", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            da.Fill(ds, "QUADRI")
            Dim quadri As String = String.Join(", ", ds.Tables("QUADRI").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
            ' The default is the last board chosen, stored in User_NETWORK_board.
            Dim quadro As String = InputBox("Reference BOARD for NETWORK version (BOARD or BOARD|TERMINAL STRIP): " & quadri, "Pelrerio Info", My.Settings.User_NETWORK_board)
            ' InputBox returns "" on Cancel as well as on empty input, so both leave the current
            ' board unchanged.
            If quadro = "" Then Exit Sub

            Dim attivi As New DataSet
            ' The trailing "%" makes this a prefix match. For example, "Q1" is blocked by an
            ' active row holding "Q1|M1" and also by one holding "Q10". Any active row counts,
            ' including one that belongs to this user.
            Dim daAttivi As New OleDbDataAdapter("SELECT * FROM NETWORK_USERS WHERE NETWORK_USERS.NETUSER_ACTIVE = TRUE AND NETWORK_USERS.NETUSER_QUADRO_RIFERIMENTO LIKE ? ", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            daAttivi.SelectCommand.Parameters.AddWithValue("@QUADRO", quadro & "%")
            daAttivi.Fill(attivi, "TMP_TABLE")
            If attivi.Tables("TMP_TABLE").Rows.Count > 0 Then
                MsgBox("Selected BOARD active in other NETWORK session ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            ' The setting and the status label are updated before the UPDATE runs, so they show
            ' the new board even if the UPDATE then fails.
            My.Settings.User_NETWORK_board = quadro
            ToolStripStatusLabel18.Text = "Ref.BOARD: " & quadro
            ToolStripStatusLabel18.Visible = True
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Try
                ' OleDb binds the ? markers by position and ignores the parameter names, so the
                ' AddWithValue calls must stay in this order.
                Dim cmd As New OleDbCommand("UPDATE NETWORK_USERS SET NETWORK_USERS.NETUSER_QUADRO_RIFERIMENTO = ? WHERE NETWORK_USERS.NETUSER_CODE Like ? AND NETWORK_USERS.NETUSER_DATE like ? AND NETWORK_USERS.NETUSER_TIME like ? ;", conn)
                cmd.Parameters.AddWithValue("@QUADRO", quadro)
                ' Unset user settings become "", and a LIKE with "" matches only empty values, so
                ' with no registration no row is updated.
                cmd.Parameters.AddWithValue("@CODE", If(My.Settings.User_NAME, ""))
                cmd.Parameters.AddWithValue("@DATE", If(My.Settings.User_DATE_registation, ""))
                cmd.Parameters.AddWithValue("@TIME", If(My.Settings.User_TIME_registation, ""))
                cmd.ExecuteNonQuery()
            Finally
                conn.Close()
            End Try
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton19_Click(sender As Object, e As EventArgs) Handles RibbonButton19.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' Its designer opens it maximized, which fills the main window already: Dock Fill on a maximized
            ' MDI child never ends its layout on Mono.
            PRJ_Tabella_CAVIflyview.MdiParent = Me
            ' The window is shown without Dock, so it keeps the size and state its designer gives
            ' it.
            PRJ_Tabella_CAVIflyview.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Chapter > Table of cable: the chapter of each reference board.</summary>
    Private Sub RibbonButton35_Click(sender As Object, e As EventArgs) Handles RibbonButton35.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' No Dock is set here either, so the window keeps its own designer size.
            PRJ_Capitoli_CAVI.MdiParent = Me
            PRJ_Capitoli_CAVI.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Project Prints: table of cables, interconnection list, and both together, as PDF files in the project folder.</summary>
    Private Sub StampeCavi_Click(sender As Object, e As EventArgs) Handles RibbonButton37.Click, RibbonButton38.Click, RibbonButton48.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            ' The three prints share this folder-and-name prefix and differ only by the suffix
            ' _TC, _TI or _TCI.
            Dim radice As String = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME
            If sender Is RibbonButton37 Then BGA_rep.REPORT_Cavi_evo.ReportPDF_TABLEOFCABLE(radice & "_TC.pdf", True)
            If sender Is RibbonButton38 Then BGA_rep.REPORT_Cavi_evo.ReportPDF_INTERCONNECTIONLIST(radice & "_TI.pdf", True)
            If sender Is RibbonButton48 Then
                ' The LEFT JOIN gives one row per interconnection, ordered by cable and then by
                ' interconnection ID. A cable with no interconnections still appears once, with
                ' empty wire and note columns.
                BGA_rep.MakeREPORT.Report_PDF(radice & "_TCI.pdf", "Cable & Interconnection list",
                    "SELECT TABELLA_CAVI.REVISIONE_CAVO AS [REV], TABELLA_CAVI.CAVO, TABELLA_CAVI.CODICE_CAVO AS [CODE], TABELLA_CAVI.SEZIONE_CAVO AS [SECTION], " &
                    "TABELLA_CAVI.DA_QUADRO AS [FROM], TABELLA_CAVI.DA_MORSETTIERA AS [FROM TERM.], TABELLA_CAVI.A_QUADRO AS [TO], TABELLA_CAVI.A_MORSETTIERA AS [TO TERM.], " &
                    "TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE AS [FROM WIRE], TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE AS [TO WIRE], TABELLA_INTERCONNESSIONI.NOTE_CONNESSIONE AS [NOTE] " &
                    "FROM TABELLA_CAVI LEFT JOIN TABELLA_INTERCONNESSIONI ON TABELLA_CAVI.CAVO = TABELLA_INTERCONNESSIONI.CAVO ORDER BY TABELLA_CAVI.CAVO, TABELLA_INTERCONNESSIONI.ID", True)
            End If
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub
#End Region

#Region "Info"
    Private Sub RibbonButton55_Click(sender As Object, e As EventArgs) Handles RibbonButton55.Click
        ' All the text comes from the assembly information of the application.
        MsgBox(My.Application.Info.ProductName & vbCrLf & String.Format("Version {0}", My.Application.Info.Version.ToString) & vbCrLf &
               My.Application.Info.Description & vbCrLf & My.Application.Info.Copyright & vbCrLf & My.Application.Info.CompanyName,
               MsgBoxStyle.Information, "About DalroZo")
    End Sub

    ''' <summary>The help e-mails, the web home pages and the start-screen address, opened with the system's handler.</summary>
    Private Sub Indirizzi_Click(sender As Object, e As EventArgs) Handles RibbonButton56.Click, RibbonButton57.Click, RibbonButton58.Click, RibbonButton59.Click, Label1.Click, Label1.DoubleClick
        Try
            ' This default covers every sender not matched below, including RibbonButton56 and a
            ' click or double-click on Label1. Process.Start hands the web or mailto address to
            ' the system's registered handler.
            Dim indirizzo As String = "http://www.cableoffice.example"
            If sender Is RibbonButton57 Then indirizzo = "mailto:support@vendor.example?subject=DalroZo HELP"
            If sender Is RibbonButton58 Then indirizzo = "http://www.cablevendor.example"
            If sender Is RibbonButton59 Then indirizzo = "mailto:owner@vendor.example?subject=DalroZo"
            System.Diagnostics.Process.Start(indirizzo)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton60_Click(sender As Object, e As EventArgs) Handles RibbonButton60.Click
        Try
            ' The read-only box shows the RTF file from the application folder. If the file is
            ' missing, LoadFile throws and the Catch reports it.
            Dim testo As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
            testo.LoadFile(My.Application.Info.DirectoryPath & "\" & "EULA License agreement.RTF")
            Dim documento As New Form With {.Text = "Contractual document", .Size = New Size(700, 600), .StartPosition = FormStartPosition.CenterParent}
            documento.Controls.Add(testo)
            ' The window is shown with this form as its owner and is not modal, so the main window
            ' stays usable.
            documento.Show(Me)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton54_Click(sender As Object, e As EventArgs) Handles RibbonButton54.Click
        ' This is the default instance, so repeated clicks bring up the same activation window.
        BGA_ActivationCODE.Show()
    End Sub

    Private Sub RibbonButton61_Click(sender As Object, e As EventArgs) Handles RibbonButton61.Click
        ' A new modal instance is created per click, and the main window waits until it closes.
        Dim utenti As New BGA_UsersMANAGEMENT
        utenti.ShowDialog(Me)
    End Sub

    Private Sub RibbonButton18_Click(sender As Object, e As EventArgs) Handles RibbonButton18.Click
        ' My.Computer.Screen is the primary screen, so only that screen's size is shown.
        MsgBox("Resolution screen: " & My.Computer.Screen.Bounds.Width & " x " & My.Computer.Screen.Bounds.Height, MsgBoxStyle.Information, "Pelrerio Info")
    End Sub

    ''' <summary>Items that nothing in this version defines (no code, table or file format for them).</summary>
    Private Sub NonDisponibile_Click(sender As Object, e As EventArgs) Handles RibbonButton6.Click, RibbonButton36.Click, RibbonButton92.Click, RibbonButton94.Click, RibbonButton25.Click, RibbonButton26.Click, RibbonButton27.Click, RibbonButton93.Click, RibbonButton88.Click, RibbonButton73.Click, RibbonButton74.Click, RibbonButton75.Click, RibbonButton91.Click, RibbonButton96.Click
        ' Every item listed on this handler shows the same message and does nothing else.
        MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
    End Sub
#End Region

    ''' <summary>The shared error path of the handlers: clipboard, message box and event log.</summary>
    Private Sub MostraErrore(ByVal ex As Exception, ByVal metodo As String)
        ' The cursor is reset here because many handlers set the wait cursor and reach this point
        ' before they can reset it themselves.
        Me.Cursor = Cursors.Default
        ' The clipboard is cleared and then filled with the same text the message box shows, so
        ' the user can paste the error and the method name elsewhere.
        Clipboard.Clear()
        Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & metodo & ")"
        Clipboard.SetText(msgERR)
        MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
        ' The same text is logged with an "Error: " prefix after the user has closed the message
        ' box.
        Call RegistrazioneEVENTO("Error: " & msgERR)
    End Sub

End Class
