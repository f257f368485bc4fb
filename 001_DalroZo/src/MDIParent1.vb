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

    Private Sub MDIParent1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            RibbonCheckBox5.Checked = (My.Settings.BGA_MinimizeRIBBON = "True")
            AggiornaRecenti(Nothing)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

#Region "File: New, Open, Close, recent projects, Info"
    ''' <summary>New: a folder and a name; makes &lt;name&gt;.dan and &lt;name&gt;.accdb from the project schema and opens it.</summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        Try
            Dim dlg As New SaveFileDialog With {.Title = "New project", .Filter = "DalroZo project (*.dan)|*.dan", .DefaultExt = "dan", .OverwritePrompt = False}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            Dim cartella As String = Path.GetDirectoryName(dlg.FileName)
            Dim nome As String = Path.GetFileNameWithoutExtension(dlg.FileName)
            If File.Exists(cartella & "\" & nome & ".accdb") Then
                MsgBox("The project " & nome & " already exists ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            File.WriteAllText(cartella & "\" & nome & ".dan", nome & vbCrLf)
            File.Create(cartella & "\" & nome & ".accdb").Close()
            Dim conn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & cartella & "\" & nome & ".accdb;Jet OLEDB:Database Password=")
            conn.Open()
            Dim cmd As New OleDbCommand(File.ReadAllText(My.Application.Info.DirectoryPath & "\" & "project.sql"), conn)
            cmd.ExecuteNonQuery()
            conn.Close()

            My.Settings.ProjectNAME_ACCDB_PASS = ""
            ApriProgetto(cartella & "\" & nome & ".dan")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton2_Click(sender As Object, e As EventArgs) Handles RibbonButton2.Click
        Try
            Dim dlg As New OpenFileDialog With {.Title = "Open project", .Filter = "DalroZo project (*.dan)|*.dan", .DefaultExt = "dan"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ApriProgetto(dlg.FileName)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton67_Click(sender As Object, e As EventArgs) Handles RibbonButton67.Click
        Try
            If ProgettoAperto() Then ChiudiProgetto()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Last editing project and Recent1..4 reopen the projects that Open stored, newest first.</summary>
    Private Sub RibbonButtonRecent_Click(sender As Object, e As EventArgs) Handles RibbonButton8.Click, RibbonButton63.Click, RibbonButton64.Click, RibbonButton65.Click, RibbonButton66.Click
        Try
            Dim i As Integer = Array.IndexOf(New Object() {RibbonButton63, RibbonButton64, RibbonButton65, RibbonButton66}, sender)
            If i < 0 Then i = 0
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
            Dim info As New PRJ_Project_INFO
            info.ShowDialog(Me)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Sets the current project (settings, connection string, revisions) from its .dan file.</summary>
    Friend Sub ApriProgetto(ByVal dan As String)
        If Not String.IsNullOrEmpty(My.Settings.ProjectNAME) Then ChiudiProgetto()

        My.Settings.ProjectNAME = Path.GetFileNameWithoutExtension(dan)
        My.Settings.ProjectNAME_FOLDER = Path.GetDirectoryName(dan)
        My.Settings.ProjectNAME_ACCDB = My.Settings.ProjectNAME & ".accdb"
        My.Settings.BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS

        ' The current revisions are the last rows of the title-block tables, as the revision windows publish them.
        My.Settings.REV_tc = UltimaRevisione("CARTIGLIO_TABELLA_CAVI")
        My.Settings.REV_ti = UltimaRevisione("CARTIGLIO_TABELLA_INTERCONNESSIONI")
        My.Settings.REV_tp = UltimaRevisione("CARTIGLIO_TABELLA_PASSERELLE")
        My.Settings.REV_tt = UltimaRevisione("CARTIGLIO_TABELLA_TUBI")
        ToolStripStatusLabel6.Text = If(My.Settings.REV_tc = "", "**", My.Settings.REV_tc)
        ToolStripStatusLabel8.Text = If(My.Settings.REV_ti = "", "**", My.Settings.REV_ti)
        ToolStripStatusLabel10.Text = If(My.Settings.REV_tp = "", "**", My.Settings.REV_tp)
        ToolStripStatusLabel12.Text = If(My.Settings.REV_tt = "", "**", My.Settings.REV_tt)

        Me.Text = "DalroZo - " & My.Settings.ProjectNAME
        AggiornaRecenti(dan)
        RegistrazioneEVENTO("OPEN " & My.Settings.ProjectNAME)
    End Sub

    Private Function UltimaRevisione(ByVal tabella As String) As String
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter("SELECT REVISIONE FROM " & tabella & " ORDER BY ID", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
        da.Fill(ds, tabella)
        Dim dt As DataTable = ds.Tables(tabella)
        If dt.Rows.Count = 0 Then Return ""
        Return dt.Rows(dt.Rows.Count - 1)("REVISIONE").ToString
    End Function

    Private Sub ChiudiProgetto()
        For Each figlio As Form In Me.MdiChildren
            figlio.Close()
        Next
        RegistrazioneEVENTO("CLOSE " & My.Settings.ProjectNAME)

        My.Settings.ProjectNAME = ""
        My.Settings.ProjectNAME_FOLDER = ""
        My.Settings.ProjectNAME_ACCDB = ""
        My.Settings.BGA_PRJ_strConn = ""
        My.Settings.REV_tc = ""
        My.Settings.REV_ti = ""
        My.Settings.REV_tp = ""
        My.Settings.REV_tt = ""
        ToolStripStatusLabel6.Text = "**"
        ToolStripStatusLabel8.Text = "**"
        ToolStripStatusLabel10.Text = "**"
        ToolStripStatusLabel12.Text = "**"
        Me.Text = "DalroZo"
    End Sub

    ''' <summary>Puts the project just opened first in the recent list (at most four) and shows the list.</summary>
    Private Sub AggiornaRecenti(ByVal dan As String)
        If My.Settings.Recent_PROJECTS Is Nothing Then My.Settings.Recent_PROJECTS = New Specialized.StringCollection
        If dan IsNot Nothing Then
            My.Settings.Recent_PROJECTS.Remove(dan)
            My.Settings.Recent_PROJECTS.Insert(0, dan)
            While My.Settings.Recent_PROJECTS.Count > 4
                My.Settings.Recent_PROJECTS.RemoveAt(4)
            End While
        End If
        Dim voci() As C1.Win.C1Ribbon.RibbonButton = {RibbonButton63, RibbonButton64, RibbonButton65, RibbonButton66}
        For i As Integer = 0 To voci.Length - 1
            voci(i).Text = If(i < My.Settings.Recent_PROJECTS.Count, Path.GetFileNameWithoutExtension(My.Settings.Recent_PROJECTS(i)), "Recent" & (i + 1))
        Next
    End Sub

    Private Function ProgettoAperto() As Boolean
        If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
            MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "JOB database tools"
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
            Dim da As New OleDbDataAdapter("SELECT * FROM PELRERIO_VERSION ORDER BY ID", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            da.Fill(ds, "PELRERIO_VERSION")
            Dim dt As DataTable = ds.Tables("PELRERIO_VERSION")
            If dt.Rows.Count = 0 Then
                MsgBox("No version recorded in the JOB database ...", MsgBoxStyle.Information, "Pelrerio Info")
            Else
                Dim r As DataRow = dt.Rows(dt.Rows.Count - 1)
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
            EseguiSQL("DELETE * FROM NETWORK_USERS; ")
            MsgBox("USER db list deleted ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton71_Click(sender As Object, e As EventArgs) Handles RibbonButton71.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            If MsgBox("Delete all data of the current JOB " & My.Settings.ProjectNAME & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Pelrerio Info") <> MsgBoxResult.Yes Then Exit Sub
            For Each figlio As Form In Me.MdiChildren
                figlio.Close()
            Next
            For Each tabella As String In {"TABELLA_CAVI", "TABELLA_INTERCONNESSIONI", "TABELLA_RIEMPIMENTI", "TABELLA_PERCORSI", "TABELLA_BOBINE", "TABELLA_BILL_OF_MATERIAL", "TABELLA_PLANT_UNIT"}
                EseguiSQL("DELETE * FROM " & tabella)
            Next
            RegistrazioneEVENTO("DELETE ALL DATA " & My.Settings.ProjectNAME)
            MsgBox("All data of the current JOB deleted ...", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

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
    Private Sub RibbonButtonWindow_Click(sender As Object, e As EventArgs) Handles RibbonButton76.Click, RibbonButton77.Click, RibbonButton78.Click, RibbonButton80.Click
        If sender Is RibbonButton76 Then Me.LayoutMdi(MdiLayout.Cascade)
        If sender Is RibbonButton77 Then Me.LayoutMdi(MdiLayout.TileVertical)
        If sender Is RibbonButton78 Then Me.LayoutMdi(MdiLayout.TileHorizontal)
        If sender Is RibbonButton80 Then Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub RibbonButton79_Click(sender As Object, e As EventArgs) Handles RibbonButton79.Click
        For Each figlio As Form In Me.MdiChildren
            figlio.Close()
        Next
    End Sub

    Private Sub RibbonCheckBox4_Click(sender As Object, e As EventArgs) Handles RibbonCheckBox4.Click
        StatusStrip.Visible = RibbonCheckBox4.Checked
    End Sub

    ''' <summary>Minimise ribbon: stored like the other C.evo Config items (setting and sixth line of Pelrerio.cfg).</summary>
    Private Sub RibbonCheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles RibbonCheckBox5.CheckedChanged
        Try
            C1Ribbon1.Minimized = RibbonCheckBox5.Checked
            My.Settings.BGA_MinimizeRIBBON = If(RibbonCheckBox5.Checked, "True", "False")

            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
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
            FileClose(1)
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub C1Ribbon1_DoubleClick(sender As Object, e As EventArgs) Handles C1Ribbon1.DoubleClick
        RibbonCheckBox5.Checked = Not RibbonCheckBox5.Checked
    End Sub

    Private Sub RibbonButton9_Click(sender As Object, e As EventArgs) Handles RibbonButton9.Click
        My.Settings.Save()
        Me.Close()
    End Sub
#End Region

#Region "Cables"
    ''' <summary>Network REF. Board: the board (or board|terminal strip) the user works on in the network version,
    ''' refused when another session is active on it, and registered on the user's row, as the cable table does.</summary>
    Private Sub RibbonButton17_Click(sender As Object, e As EventArgs) Handles RibbonButton17.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter("SELECT DISTINCT QUADRO_RIFERIMENTO FROM TABELLA_CAVI WHERE QUADRO_RIFERIMENTO IS NOT NULL ORDER BY QUADRO_RIFERIMENTO", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            da.Fill(ds, "QUADRI")
            Dim quadri As String = String.Join(", ", ds.Tables("QUADRI").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
            Dim quadro As String = InputBox("Reference BOARD for NETWORK version (BOARD or BOARD|TERMINAL STRIP): " & quadri, "Pelrerio Info", My.Settings.User_NETWORK_board)
            If quadro = "" Then Exit Sub

            Dim attivi As New DataSet
            Dim daAttivi As New OleDbDataAdapter("SELECT * FROM NETWORK_USERS WHERE NETWORK_USERS.NETUSER_ACTIVE = TRUE AND NETWORK_USERS.NETUSER_QUADRO_RIFERIMENTO LIKE ? ", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            daAttivi.SelectCommand.Parameters.AddWithValue("@QUADRO", quadro & "%")
            daAttivi.Fill(attivi, "TMP_TABLE")
            If attivi.Tables("TMP_TABLE").Rows.Count > 0 Then
                MsgBox("Selected BOARD active in other NETWORK session ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            My.Settings.User_NETWORK_board = quadro
            ToolStripStatusLabel18.Text = "Ref.BOARD: " & quadro
            ToolStripStatusLabel18.Visible = True
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim cmd As New OleDbCommand("UPDATE NETWORK_USERS SET NETWORK_USERS.NETUSER_QUADRO_RIFERIMENTO = ? WHERE NETWORK_USERS.NETUSER_CODE Like ? AND NETWORK_USERS.NETUSER_DATE like ? AND NETWORK_USERS.NETUSER_TIME like ? ;", conn)
            cmd.Parameters.AddWithValue("@QUADRO", quadro)
            cmd.Parameters.AddWithValue("@CODE", If(My.Settings.User_NAME, ""))
            cmd.Parameters.AddWithValue("@DATE", If(My.Settings.User_DATE_registation, ""))
            cmd.Parameters.AddWithValue("@TIME", If(My.Settings.User_TIME_registation, ""))
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

#If FLYVIEW Then
    Private Sub RibbonButton19_Click(sender As Object, e As EventArgs) Handles RibbonButton19.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
            PRJ_Tabella_CAVIflyview.MdiParent = Me
            PRJ_Tabella_CAVIflyview.Dock = DockStyle.Fill
            PRJ_Tabella_CAVIflyview.Show()
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub
#End If

    ''' <summary>Chapter > Table of cable: the chapter of each reference board.</summary>
    Private Sub RibbonButton35_Click(sender As Object, e As EventArgs) Handles RibbonButton35.Click
        Try
            If Not ProgettoAperto() Then Exit Sub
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
            Dim radice As String = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME
            If sender Is RibbonButton37 Then BGA_rep.REPORT_Cavi_evo.ReportPDF_TABLEOFCABLE(radice & "_TC.pdf", True)
            If sender Is RibbonButton38 Then BGA_rep.REPORT_Cavi_evo.ReportPDF_INTERCONNECTIONLIST(radice & "_TI.pdf", True)
            If sender Is RibbonButton48 Then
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
        MsgBox(My.Application.Info.ProductName & vbCrLf & String.Format("Version {0}", My.Application.Info.Version.ToString) & vbCrLf &
               My.Application.Info.Description & vbCrLf & My.Application.Info.Copyright & vbCrLf & My.Application.Info.CompanyName,
               MsgBoxStyle.Information, "About DalroZo")
    End Sub

    ''' <summary>The help e-mails, the web home pages and the start-screen address, opened with the system's handler.</summary>
    Private Sub Indirizzi_Click(sender As Object, e As EventArgs) Handles RibbonButton56.Click, RibbonButton57.Click, RibbonButton58.Click, RibbonButton59.Click, Label1.Click, Label1.DoubleClick
        Try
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
            Dim testo As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
            testo.LoadFile(My.Application.Info.DirectoryPath & "\" & "EULA License agreement.RTF")
            Dim documento As New Form With {.Text = "Contractual document", .Size = New Size(700, 600), .StartPosition = FormStartPosition.CenterParent}
            documento.Controls.Add(testo)
            documento.Show(Me)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub RibbonButton54_Click(sender As Object, e As EventArgs) Handles RibbonButton54.Click
        BGA_ActivationCODE.Show()
    End Sub

    Private Sub RibbonButton18_Click(sender As Object, e As EventArgs) Handles RibbonButton18.Click
        MsgBox("Resolution screen: " & My.Computer.Screen.Bounds.Width & " x " & My.Computer.Screen.Bounds.Height, MsgBoxStyle.Information, "Pelrerio Info")
    End Sub

    ''' <summary>Items that nothing in this version defines (no code, table or file format for them).</summary>
    Private Sub NonDisponibile_Click(sender As Object, e As EventArgs) Handles RibbonButton6.Click, RibbonButton92.Click, RibbonButton94.Click, RibbonButton25.Click, RibbonButton26.Click, RibbonButton27.Click, RibbonButton93.Click, RibbonButton88.Click, RibbonButton73.Click, RibbonButton74.Click, RibbonButton75.Click, RibbonButton91.Click, RibbonButton96.Click
        MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
    End Sub
#End Region

    ''' <summary>The shared error path of the handlers: clipboard, message box and event log.</summary>
    Private Sub MostraErrore(ByVal ex As Exception, ByVal metodo As String)
        Me.Cursor = Cursors.Default
        Clipboard.Clear()
        Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & metodo & ")"
        Clipboard.SetText(msgERR)
        MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
        Call RegistrazioneEVENTO("Error: " & msgERR)
    End Sub

End Class
