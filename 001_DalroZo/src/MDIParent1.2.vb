' Handles the main MDI window's ribbon controls: saving grid display preferences, switching
' between single-user and network mode, and opening project child forms. Each preference handler
' updates My.Settings and rewrites Pelrerio.cfg in the application folder through file number 1,
' using one shared layout of six values plus padding. Each form-opening button checks its
' preconditions in a fixed order: a selected project, filled revision settings and, in network
' mode, further conditions. Only when all pass does it dock a child form to fill this window. The
' handlers share one catch block that restores the cursor, copies the error to the clipboard,
' shows it and passes it to RegistrazioneEVENTO.
Imports DalroZo.BGA_Funzioni
Imports DalroZo.BGA_FunzioniGrd
Imports DalroZo.BGA_FunzioniPDMS

Imports BGA_pdms.PDMS_2000attributi_2000ELEMENTS
Imports CalraRio.DB
Imports BGA_rep.MakeREPORT

Imports System.Data.OleDb
Imports System.IO.Directory
Imports System.IO.Path

Imports C1.Win.C1TrueDBGrid
Imports C1.C1Excel
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports System.IO.Ports


Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the column auto-size mode chosen in the ribbon combo, first in My.Settings and then in
    ''' the configuration file as its first line.
    ''' </summary>
    Private Sub RibbonComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonComboBox1.SelectedIndexChanged
        Try
            '(AUTO-SIZING of the grid's columns)
            My.Settings.BGA_AutoSizeColumnsMode = RibbonComboBox1.Text

            ' OpenMode.Output truncates Pelrerio.cfg, so every handler that saves a preference
            ' rewrites all six values in the same fixed order. The file is read by line position,
            ' so inserting, dropping or reordering a line in one handler shifts every later value.
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
            ' The combo text is written here instead of the setting; both hold the same value
            ' because the setting was just assigned from it.
            Print(1, RibbonComboBox1.Text & vbNewLine)
            Print(1, My.Settings.BGA_GridSelectionMode & vbNewLine)
            Print(1, My.Settings.BGA_CableGridColorView & vbNewLine)
            Print(1, My.Settings.BGA_CableColorFromRevision & vbNewLine)
            Print(1, My.Settings.BGA_CableRowColorFromCheck & vbNewLine)
            Print(1, My.Settings.BGA_MinimizeRIBBON & vbNewLine)

            ' Pads the file with 24 SPARE lines (4 here, then 5 on each of the next four lines),
            ' so the file always has 6 + 24 = 30 lines whichever handler wrote it.
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)

            ' FileClose releases file number 1 so the next preference handler can open it again
            ' with the same number.
            FileClose(1)
        Catch ex As Exception
            ' Shared error path: the cursor goes back to default first, in case a wait cursor was
            ' set before the failure.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A new StackFrame with no arguments describes the current method, so the message
            ' names this handler, for example "(MDIParent1 -
            ' RibbonComboBox1_SelectedIndexChanged)".
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            ' The clipboard is cleared and then loaded with the message, so the user can paste the
            ' exact text; the same text is shown and then logged with an "Error: " prefix.
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the grid selection mode; same rewrite as the auto-size handler, but the combo's text
    ''' goes on the second line.
    ''' </summary>
    Private Sub RibbonComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonComboBox2.SelectedIndexChanged
        Try
            '(GridSelectionMode)
            My.Settings.BGA_GridSelectionMode = RibbonComboBox2.Text

            ' Output mode empties the file, so every value is written again, not just the one that
            ' changed.
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
            Print(1, My.Settings.BGA_AutoSizeColumnsMode & vbNewLine)
            Print(1, RibbonComboBox2.Text & vbNewLine)
            Print(1, My.Settings.BGA_CableGridColorView & vbNewLine)
            Print(1, My.Settings.BGA_CableColorFromRevision & vbNewLine)
            Print(1, My.Settings.BGA_CableRowColorFromCheck & vbNewLine)
            Print(1, My.Settings.BGA_MinimizeRIBBON & vbNewLine)

            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)


            FileClose(1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub

    ''' <summary>
    ''' Stores whether cable rows are coloured from the check state, as the fifth line of the file.
    ''' </summary>
    Private Sub RibbonCheckBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonCheckBox3.Click
        Try
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
            Print(1, My.Settings.BGA_AutoSizeColumnsMode & vbNewLine)
            Print(1, My.Settings.BGA_GridSelectionMode & vbNewLine)
            Print(1, My.Settings.BGA_CableGridColorView & vbNewLine)
            Print(1, My.Settings.BGA_CableColorFromRevision & vbNewLine)
            ' The value is stored as the text "True" or "False", both in the file and in the
            ' string setting, so it can be written back by the other handlers unchanged.
            If RibbonCheckBox3.Checked = True Then
                Print(1, "True" & vbNewLine)
                My.Settings.BGA_CableRowColorFromCheck = "True"
            Else
                Print(1, "False" & vbNewLine)
                My.Settings.BGA_CableRowColorFromCheck = "False"
            End If
            Print(1, My.Settings.BGA_MinimizeRIBBON & vbNewLine)

            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            FileClose(1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub
    ''' <summary>
    ''' Stores whether cable colour follows the revision, as the fourth line; the other five values
    ''' are copied from My.Settings.
    ''' </summary>
    Private Sub RibbonCheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonCheckBox2.Click
        Try
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
            Print(1, My.Settings.BGA_AutoSizeColumnsMode & vbNewLine)
            Print(1, My.Settings.BGA_GridSelectionMode & vbNewLine)
            Print(1, My.Settings.BGA_CableGridColorView & vbNewLine)
            ' Writes the checkbox state and updates the matching setting in the same branch, so
            ' the file and My.Settings never disagree after a successful write.
            If RibbonCheckBox2.Checked = True Then
                Print(1, "True" & vbNewLine)
                My.Settings.BGA_CableColorFromRevision = "True"
            Else
                Print(1, "False" & vbNewLine)
                My.Settings.BGA_CableColorFromRevision = "False"
            End If
            Print(1, My.Settings.BGA_CableRowColorFromCheck & vbNewLine)
            Print(1, My.Settings.BGA_MinimizeRIBBON & vbNewLine)

            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            FileClose(1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the cable grid colour view flag, as the third line of the file.
    ''' </summary>
    Private Sub RibbonCheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonCheckBox1.Click
        Try
            FileOpen(1, My.Application.Info.DirectoryPath & "\" & "Pelrerio.cfg", OpenMode.Output)
            Print(1, My.Settings.BGA_AutoSizeColumnsMode & vbNewLine)
            Print(1, My.Settings.BGA_GridSelectionMode & vbNewLine)
            ' The line order must stay AutoSize, SelectionMode, GridColorView, ColorFromRevision,
            ' RowColorFromCheck, MinimizeRIBBON, the same as in the sibling handlers.
            If RibbonCheckBox1.Checked = True Then
                Print(1, "True" & vbNewLine)
                My.Settings.BGA_CableGridColorView = "True"
            Else
                Print(1, "False" & vbNewLine)
                My.Settings.BGA_CableGridColorView = "False"
            End If
            Print(1, My.Settings.BGA_CableColorFromRevision & vbNewLine)
            Print(1, My.Settings.BGA_CableRowColorFromCheck & vbNewLine)
            Print(1, My.Settings.BGA_MinimizeRIBBON & vbNewLine)

            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            Print(1, "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine & "SPARE" & vbNewLine)
            FileClose(1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub

    ''' <summary>
    ''' Switches between single-user and network mode; the switch is only accepted while no project
    ''' is open.
    ''' </summary>
    Private Sub RibbonCheckBox6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonCheckBox6.Click
        Try
            ' An empty or missing ProjectNAME means no job is open, so the status label, the
            ' welcome label and the network flag can change together.
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                If RibbonCheckBox6.Checked = False Then
                    ToolStripStatusLabel17.Text = "(Single user version)"
                    Label1.Text = "www.cablevendor.example - Single user version"

                    ' imposta la variabile globale (mySettings) del sistema per identificare NETWORK version
                    My.Settings.ProjectNAME_NETWORK_VERSION = False

                Else
                    ToolStripStatusLabel17.Text = "(Network version)"
                    Label1.Text = "www.cablevendor.example - Network version"

                    ' imposta la variabile globale (mySettings) del sistema per identificare NETWORK version
                    My.Settings.ProjectNAME_NETWORK_VERSION = True
                End If
            Else
                ' With a project open, the click is undone by setting the checkbox back to the
                ' saved network flag. This assignment also raises CheckedChanged.
                MsgBox("To change version of DalroZo, close current job ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                RibbonCheckBox6.Checked = My.Settings.ProjectNAME_NETWORK_VERSION
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name _
                                 & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the PRJ_Anag_BOBINE form as an MDI child, but only once a project is selected.
    ''' </summary>
    Private Sub RibbonButton52_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonButton52.Click
        Try
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            ' Uses the form's default instance, so repeated clicks show the same form object and
            ' do not create new ones.
            PRJ_Anag_BOBINE.MdiParent = Me
            PRJ_Anag_BOBINE.Dock = DockStyle.Fill
            PRJ_Anag_BOBINE.Show()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name _
                                 & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try

    End Sub

    ''' <summary>
    ''' Enables RibbonCheckBox9 and RibbonComboBox3 when network mode is checked. Unchecking leaves
    ''' their Enabled state as it is.
    ''' </summary>
    Private Sub RibbonCheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonCheckBox6.CheckedChanged
        If RibbonCheckBox6.Checked Then
            RibbonCheckBox9.Enabled = True
            RibbonComboBox3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the cable table form after checking, in this order, for a project, a network reference
    ''' board and the cable and interconnection revisions; the first check that fails is the only
    ''' message shown.
    ''' </summary>
    Private Sub RibbonButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonButton3.Click
        Try
            ' The wait cursor is set before the checks, so each early exit below must reset it to
            ' default itself.
            Me.Cursor = Cursors.WaitCursor

            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'NETWORK VERSION  : se Ë stato selezionato un utente occorre indicare a quale board fa riferimento
            If My.Settings.User_NETWORK_active Then
                ' A network user must have a reference board set before the cable table can open.
                If My.Settings.User_NETWORK_board = Nothing Then
                    MsgBox("Select reference BOARD for NETWORK version ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' REV_tc is checked before REV_ti, so if both are empty the user is asked only for the
            ' cable revision.
            If String.IsNullOrEmpty(My.Settings.REV_tc) Then
                MsgBox("Insert rev. cable to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf String.IsNullOrEmpty(My.Settings.REV_ti) Then
                MsgBox("Insert rev. interconnection to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' Docking with Fill makes the child cover the MDI client area; Show brings up the
            ' existing default instance if it is already loaded.
            PRJ_Tabella_CAVIevo.MdiParent = Me
            PRJ_Tabella_CAVIevo.Dock = DockStyle.Fill
            PRJ_Tabella_CAVIevo.Show()

            ' Resets the cursor on success; the catch block does the same if Show fails.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name _
                                 & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub

    ''' <summary>
    ''' Decides what the main window shows behind its children, based on how many forms are open.
    ''' </summary>
    Private Sub MDIParent1_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
        Try
            '(numero degli oggetti - 1 permette di epurare dalla lista quelli nascosti, se minimizzati)
            If Application.OpenForms.Count - 1 = 0 Then
                ' OpenForms counts this window too, so a count of 1 gives 1 - 1 = 0: no other form
                ' is open, so the status labels 20 to 23 are hidden and the picture and welcome
                ' label come back.
                ToolStripStatusLabel20.Visible = False
                ToolStripStatusLabel21.Visible = False
                ToolStripStatusLabel22.Visible = False
                ToolStripStatusLabel23.Visible = False

                PictureBox1.Visible = True
                Label1.Visible = True
            Else

                ' Any other open form hides the picture and welcome label so they do not show
                ' behind the child.
                PictureBox1.Visible = False
                Label1.Visible = False

                Dim dataODIERNA As DateTime = DateTime.Now

                ToolStripStatusLabel13.Text = "© " & dataODIERNA.Year.ToString

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name _
                                 & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cabletray table after checking, in this order, for a project and the cable,
    ''' cabletray and conduit revisions; in network mode it also checks the number of connected
    ''' users.
    ''' </summary>
    Private Sub RibbonButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonButton4.Click
        Try
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If

            ' Unlike the cable-table button, these early exits do not reset the cursor, because
            ' this handler never sets a wait cursor before them.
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

            'NETWORK VERSION  : selezionato il nome di una BOARD di riferimento non permettere l'EDIT
            If My.Settings.User_NETWORK_active Then
                ' VER_num_UTENTI_NETWORKversion_LocalFilling is called here and again in the
                ' ElseIf, so the user count is read twice; a result of 1 blocks editing.
                If VER_num_UTENTI_NETWORKversion_LocalFilling() = 1 Then 'se la count = 1 lÚ sul server è connesso solo questo utente
                    MsgBox("Cabletray editing not possible in Network Version" & vbNewLine & _
                           "with Reference Board selected ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                ElseIf VER_num_UTENTI_NETWORKversion_LocalFilling() > 1 Then 'se la count > 1 lÚ sul server sono connessi piu utenti
                    MsgBox("Cabletray editing not possible in Network Version" & vbNewLine & _
                           "with more users connected ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' Reached only when every check above has passed; the cabletray form is docked to fill
            ' the MDI window like the other child forms.
            PRJ_Tabella_PERCORSIevo.MdiParent = Me
            PRJ_Tabella_PERCORSIevo.Dock = DockStyle.Fill
            PRJ_Tabella_PERCORSIevo.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim msgERR As String = ex.Message & vbNewLine & "(" & Me.Name _
                                 & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(msgERR)
            MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & msgERR)
        End Try
    End Sub
End Class
