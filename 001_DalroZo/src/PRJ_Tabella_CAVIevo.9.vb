' Manages the interconnection side of the cable table form. C1TrueDBGrid2 lists the
' interconnections of the cable in C1TrueDBGrid1's current row. Menu and key handlers mark a start
' or end terminal as a "dynamic bridge" by appending "#" to its value and adding a matching
' sentence to MEMO_CONNESSIONE, remove that mark again, clear rows, copy and paste cells, and step
' between cables. Other handlers open or close the interconnection splitter panel, set up the wire
' grid, reload the wire list and switch the autohide and QR code options. Adding and removing a
' bridge must build the same memo sentence from the same C1TrueDBGrid1 row, or the removal finds
' nothing to strip.
Imports C1.Win.C1FlexGrid
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

#Region "GESTIONE INTERCONNESSIONI DINAMICHE"
    ''' <summary>
    ''' Removes a dynamic bridge from whichever terminal column, start or end, has focus in
    ''' C1TrueDBGrid2; any other column only shows a hint.
    ''' </summary>
    Private Sub DeleteExeistingBridgeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteExeistingBridgeToolStripMenuItem.Click
        Try
            ' Lets pending window messages be handled before the grid's current column is read.
            Application.DoEvents()
            If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString = "PARTENZA_CONNESSIONE" Then
                ' Splitting on "#" yields more than one element only when the value already
                ' carries a bridge mark. For example, "X12#" splits into {"X12", ""}, so Count - 1
                ' = 1 and the user is asked to confirm.
                Dim astCamp0() As String = Split(C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value.ToString, "#", -1)
                If astCamp0.Count - 1 > 0 AndAlso MessageBox.Show("Do you want delete current Dynamic Bridge ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' This sentence must match, character for character, the one F5 appended in
                    ' C1TrueDBGrid2_KeyDown. It is rebuilt from C1TrueDBGrid1's current DA_QUADRO
                    ' and DA_MORSETTIERA, so if those changed since the bridge was added, Replace
                    ' leaves the memo as it is.
                    Dim stb As String = " Bridge connection on Terminal: " & C1TrueDBGrid1.Columns("DA_QUADRO").Value.ToString() & " (" & C1TrueDBGrid1.Columns("DA_MORSETTIERA").Value.ToString() & ")"
                    ' Keeps only the text before the first "#", so "X12#" becomes "X12" and
                    ' anything after the mark is dropped.
                    C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = astCamp0(0)
                    C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = Replace(C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value, stb, "")
                End If
                ' The display refresh runs even when the user answers No or the value has no "#".
                Call Aggiorna_Visualizzazione_Globale()
            End If

            ' Same removal for the end terminal; its memo sentence uses A_QUADRO and A_MORSETTIERA
            ' instead.
            If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString = "ARRIVO_CONNESSIONE" Then
                Dim astCamp1() As String = Split(C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value.ToString, "#", -1)
                If astCamp1.Count - 1 > 0 AndAlso MessageBox.Show("Do you want delete current Dynamic Bridge ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim stb As String = " Bridge connection on Terminal: " & C1TrueDBGrid1.Columns("A_QUADRO").Value.ToString() & " (" & C1TrueDBGrid1.Columns("A_MORSETTIERA").Value.ToString() & ")"
                    C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = astCamp1(0)
                    C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = Replace(C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value, stb, "")
                End If
                Call Aggiorna_Visualizzazione_Globale()
            End If

            If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString <> "PARTENZA_CONNESSIONE" And C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString <> "ARRIVO_CONNESSIONE" Then
                MsgBox("Select Terminal for delete Dynamic Bridge connection ...", MsgBoxStyle.Information, "Pelrerio Info")
            End If

        Catch ex As Exception
            ' A StackFrame built with no arguments describes this handler, so the message names
            ' the form and the method that failed. The text is copied to the clipboard, shown and
            ' logged through RegistrazioneEVENTO.
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            ' The cursor is reset because some handlers set WaitCursor before the failing call.
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
    ''' <summary>
    ''' Keyboard commands on the interconnection grid: F8 clears a row, Shift+F1 copies the cell, F1
    ''' pastes into it, Shift+Esc returns to the cable grid, and F5 toggles a dynamic bridge.
    ''' </summary>
    Private Sub C1TrueDBGrid2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid2.KeyDown
        Try
            Application.DoEvents()
            If e.KeyCode = Keys.F8 Then
                If MessageBox.Show("Do you want to delete current interconnection ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' F8 empties start, end and note but leaves MEMO_CONNESSIONE untouched, so any
                    ' bridge sentences stay in the memo.
                    C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = ""
                    C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = ""
                    C1TrueDBGrid2.Columns("NOTE_CONNESSIONE").Value = ""
                End If
            End If

            ' The clipboard is cleared first, so copying an empty cell leaves the clipboard empty
            ' rather than holding older text.
            If e.Shift And e.KeyCode = Keys.F1 Then
                Dim stCella As String = Convert.ToString(C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).Value)
                Clipboard.Clear() : If stCella <> "" Then Clipboard.SetText(stCella)
            End If
            If Not e.Shift And e.KeyCode = Keys.F1 Then
                ' Plain F1 overwrites the current cell with whatever text is on the clipboard,
                ' including an empty string.
                C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).Value = Clipboard.GetText
            End If
            If e.Shift And e.KeyCode = Keys.Escape Then C1TrueDBGrid1.Focus()

            If e.KeyCode = Keys.F5 Then
                ' In a one-line If, both statements after Then depend on the condition, so
                ' Update_DataBASE_TI runs only when an edit was in progress and has just been
                ' committed.
                If C1TrueDBGrid2.EditActive Then C1TrueDBGrid2.EditActive = False : Call Update_DataBASE_TI()
                If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString = "PARTENZA_CONNESSIONE" Then
                    Dim stb As String = " Bridge connection on Terminal: " & C1TrueDBGrid1.Columns("DA_QUADRO").Value.ToString() & " (" & C1TrueDBGrid1.Columns("DA_MORSETTIERA").Value.ToString() & ")"
                    ' With no "#" yet, F5 adds the bridge. For example, start value "X12" with
                    ' DA_QUADRO "Q1" and DA_MORSETTIERA "M3" becomes "X12#", and the memo gains "
                    ' Bridge connection on Terminal: Q1 (M3)".
                    If Not C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value.ToString.Contains("#") Then
                        C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value & "#"
                        C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value & stb
                        Call Aggiorna_Visualizzazione_Globale()
                    Else
                        Dim astCamp0() As String = Split(C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value.ToString, "#", -1)
                        If astCamp0.Count - 1 > 0 AndAlso MessageBox.Show("Do you want delete current Dynamic Bridge ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = astCamp0(0)
                            C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = Replace(C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value, stb, "")
                        End If
                        Call Aggiorna_Visualizzazione_Globale()
                    End If
                End If

                ' End terminal counterpart of the block above, built from A_QUADRO and
                ' A_MORSETTIERA.
                If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString = "ARRIVO_CONNESSIONE" Then
                    Dim stb As String = " Bridge connection on Terminal: " & C1TrueDBGrid1.Columns("A_QUADRO").Value.ToString() & " (" & C1TrueDBGrid1.Columns("A_MORSETTIERA").Value.ToString() & ")"
                    If Not C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value.ToString.Contains("#") Then
                        C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value & "#"
                        C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value & stb
                        Call Aggiorna_Visualizzazione_Globale()
                    Else
                        Dim astCamp1() As String = Split(C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value.ToString, "#", -1)
                        If astCamp1.Count - 1 > 0 AndAlso MessageBox.Show("Do you want delete current Dynamic Bridge ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = astCamp1(0)
                            C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = Replace(C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value, stb, "")
                        End If
                        Call Aggiorna_Visualizzazione_Globale()
                    End If
                End If
                ' This check runs only inside the F5 branch, so other keys never show the hint.
                If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString <> "PARTENZA_CONNESSIONE" And C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString <> "ARRIVO_CONNESSIONE" Then
                    MsgBox("Select Terminal for insert Dynamic Bridge connection ...", MsgBoxStyle.Information, "Pelrerio Info")
                End If

            End If
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
    Private Sub C1TrueDBGrid2_Click(sender As Object, e As System.EventArgs) Handles C1TrueDBGrid2.Click

    End Sub
    ''' <summary>
    ''' Reloads the cable grid with only the cables that have an interconnection whose start or end
    ''' value matches LIKE '%#%', then loads the interconnections of the first such cable.
    ''' </summary>
    Private Sub SearchDynamicBridgeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SearchDynamicBridgeToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            '------------------------------------------------------------------------------------------
            Dim stCom As String = "SELECT DISTINCT TABELLA_CAVI.* FROM TABELLA_INTERCONNESSIONI INNER JOIN TABELLA_CAVI ON TABELLA_INTERCONNESSIONI.CAVO = TABELLA_CAVI.CAVO WHERE (((TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE) Like '%#%')) Or (((TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE) Like '%#%')) "
            stCom = stCom & "ORDER BY TABELLA_CAVI.CAVO, TABELLA_CAVI.DA_QUADRO, TABELLA_CAVI.DA_MORSETTIERA, TABELLA_CAVI.A_QUADRO, TABELLA_CAVI.A_MORSETTIERA"
            ' The cable grid must be loaded before the next query, because that query reads CAVO
            ' from C1TrueDBGrid1's current row.
            Load_DataBASE_TC(stCom) : Call Aggiorna_Riferimenti_Cavi()
            '------------------------------------------------------------------------------------------
            stCom = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID "
            Call Load_DataBASE_TI(stCom)
            Cursor = Cursors.Default
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo Error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
    ''' <summary>
    ''' Navigation keys handled on key release: F11 moves the cable grid back one record and F12
    ''' moves it forward, after committing any open edit. The interconnection grid then returns to
    ''' its first row.
    ''' </summary>
    Private Sub C1TrueDBGrid2_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid2.KeyUp
        Try
            If e.KeyCode = Keys.F11 Then
                If C1TrueDBGrid2.EditActive Then C1TrueDBGrid2.EditActive = False : Call Update_DataBASE_TI()
                C1TrueDBGrid1.MovePrevious()
                C1TrueDBGrid2.MoveFirst()
                Call Aggiorna_Visualizzazione_Globale()
            End If
            If e.KeyCode = Keys.F12 Then
                If C1TrueDBGrid2.EditActive Then C1TrueDBGrid2.EditActive = False : Call Update_DataBASE_TI()
                C1TrueDBGrid1.MoveNext()
                C1TrueDBGrid2.MoveFirst()
                Call Aggiorna_Visualizzazione_Globale()
            End If
            ' The wire list reloads after every key release in this grid, not only after F11 or
            ' F12.
            Call Load_DataBASE_WIRE()
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
    ''' <summary>
    ''' Any mouse click in the interconnection grid reloads the wire list for the current selection.
    ''' </summary>
    Private Sub C1TrueDBGrid2_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid2.MouseClick
        Try
            Call Load_DataBASE_WIRE()
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
    ''' <summary>
    ''' Flips the check state and warns only when the option is switched off. Unlike the QR code
    ''' option, this state is not written to My.Settings here.
    ''' </summary>
    Private Sub AutohideWireViewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AutohideWireViewToolStripMenuItem.Click
        If AutohideWireViewToolStripMenuItem.Checked Then
            AutohideWireViewToolStripMenuItem.Checked = False
            MsgBox("   ATTENTION ..." & vbCrLf & _
                   vbCrLf & _
                   "   Function: 'Autohide Wire view' disabled ..." & vbCrLf & vbCrLf & _
                   "   The system reload list of wire for different cable code ..." & vbCrLf, MsgBoxStyle.Exclamation, "Pelrerio Info")
        Else
            AutohideWireViewToolStripMenuItem.Checked = True
        End If
    End Sub

#End Region

#Region "GESTIONE DISPOSIZIONE VISUALIZZAZIONE GRID"
    Private Sub C1DockingTabPage1_Click(sender As Object, e As System.EventArgs) Handles C1DockingTabPage1.Click

    End Sub
    Private Sub C1DockingTabPage1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles C1DockingTabPage1.MouseClick

    End Sub
    ''' <summary>
    ''' Formats the wire grid on every click of the docking tab and then reloads the wires. Row 0 is
    ''' hidden, and column 1 is styled and sized to the tab page width minus 3 pixels.
    ''' </summary>
    Private Sub C1DockingTab1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles C1DockingTab1.MouseClick
        Try
            Application.DoEvents()

            C1FlexGrid1.Rows(0).Visible = False
            C1FlexGrid1.DrawMode = DrawModeEnum.OwnerDraw
            C1FlexGrid1.HighLight = HighLightEnum.Always
            C1FlexGrid1.Cols(1).Style.BackColor = SystemColors.ControlDark
            C1FlexGrid1.Cols(1).TextAlign = TextAlignEnum.CenterCenter : C1FlexGrid1.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            C1FlexGrid1.Cols(1).Width = C1DockingTabPage1.Width - 3
            C1FlexGrid1.Cols(1).StyleDisplay.ForeColor = Color.Black

            C1FlexGrid1.Refresh()
            '------------------------------------------------------------
            Call Load_DataBASE_WIRE()
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the interconnection panel. Turning it on splits the client height between the two
    ''' panels, enables the seven interconnection ribbon controls and refreshes the display. Turning
    ''' it off disables those controls without a refresh.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            If Active_Interconnection = False Then
                Active_Interconnection = True
                ' The monitor width is scaled by 15 / 567 / 2.54 and rounded. For example, 1366
                ' pixels gives 14.23, which rounds to 14, so the panels split 3/5 and 2/5. 1920
                ' pixels gives 20, so they split 3.5/5 and 1.5/5.
                If CInt((SystemInformation.PrimaryMonitorSize.Width * 15 / 567) / 2.54) <= 14 Then
                    ' With a client height of 800, this branch gives 480 and 320; the other branch
                    ' gives 560 and 240.
                    C1SplitterPanel1.Height = Me.ClientSize.Height / 5 * 3
                    C1SplitterPanel2.Height = Me.ClientSize.Height / 5 * 2
                Else
                    C1SplitterPanel1.Height = Me.ClientSize.Height / 5 * 3.5
                    C1SplitterPanel2.Height = Me.ClientSize.Height / 5 * 1.5
                End If

                RibbonButton17.Enabled = True
                RibbonButton18.Enabled = True
                RibbonButton19.Enabled = True
                RibbonComboBox4.Enabled = True

                RibbonButton27.Enabled = True
                RibbonButton28.Enabled = True
                RibbonButton29.Enabled = True

                Call Aggiorna_Visualizzazione_Globale()
            Else
                ' The top panel is set to twice the client height, which is more than the form can
                ' show.
                C1SplitterPanel1.Height = Me.ClientSize.Height * 2 : Active_Interconnection = False

                RibbonButton17.Enabled = False
                RibbonButton18.Enabled = False
                RibbonButton19.Enabled = False
                RibbonComboBox4.Enabled = False

                RibbonButton27.Enabled = False
                RibbonButton28.Enabled = False
                RibbonButton29.Enabled = False
            End If
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub

    ''' <summary>
    ''' After a splitter drag, a bottom panel taller than 50 pixels switches the interconnection
    ''' mode on. A smaller panel never switches it off here, so the flag and buttons keep their
    ''' earlier state.
    ''' </summary>
    Private Sub C1SplitContainer1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles C1SplitContainer1.MouseUp
        Try
            If C1SplitterPanel2.Height > 50 Then
                Active_Interconnection = True
                RibbonButton17.Enabled = True
                RibbonButton18.Enabled = True
                RibbonButton19.Enabled = True
                RibbonComboBox4.Enabled = True

                RibbonButton27.Enabled = True
                RibbonButton28.Enabled = True
                RibbonButton29.Enabled = True

                Call Aggiorna_Visualizzazione_Globale()
            End If
        Catch ex As Exception
            Dim mB As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim pippo As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mB.Name & ")"
            Cursor = Cursors.Default : Clipboard.Clear() : Clipboard.SetText(pippo)
            MsgBox(pippo, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & pippo)
        End Try
    End Sub
#End Region

#Region "QR CODE FUNCTION"
    ''' <summary>
    ''' Flips the QR code option and saves it to My.Settings at once, so the choice is kept across
    ''' sessions. A warning is shown only when the option is disabled.
    ''' </summary>
    Private Sub QRCodeAlwaysActiveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QRCodeAlwaysActiveToolStripMenuItem.Click
        If QRCodeAlwaysActiveToolStripMenuItem.Checked Then
            QRCodeAlwaysActiveToolStripMenuItem.Checked = False
            MsgBox("   ATTENTION ..." & vbCrLf & _
                   vbCrLf & _
                   "   Function: 'QR Code always active disabled ..." & vbCrLf, MsgBoxStyle.Exclamation, "Pelrerio Info")
            My.Settings.CONFIG_QR_Code_Active = False : My.Settings.Save()
        Else
            QRCodeAlwaysActiveToolStripMenuItem.Checked = True
            My.Settings.CONFIG_QR_Code_Active = True : My.Settings.Save()
        End If
    End Sub
#End Region

End Class
