' Bulk-edits and exports the rows of C1TrueDBGrid1 from menu handlers: one stamps a typed floor
' level into every row, one does a text replace in the current column, one fills four WP_ cable
' fields from ANAGRAFICA_CAVI by each row's CODICE_CAVO, and one writes the grid to an Excel
' workbook. Each bulk handler computes the last data row the same way, walks rows 0 to that index
' by setting the grid's Row, and reads or writes through Columns by name. The editing handlers,
' and the grid and dropdown events, enable ToolStripButton1 once values change. All handlers share
' one error pattern: reset the cursor, copy the message to the clipboard, show it, and pass it to
' RegistrazioneEVENTO.
Imports System.IO.StringReader
Imports System.Reflection
Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Drawing.Printing

Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

#Region " Layout ToolStrip"

    ''' <summary>
    ''' Writes the same user-typed text into WP_LIVELLO_PIANO on every data row of the grid, showing
    ''' per-row progress on the ribbon bar and label.
    ''' </summary>
    Private Sub InsertFloorLevelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertFloorLevelToolStripMenuItem.Click

        Try

            Dim INPUT_STRING_VALUE_for_insert As String

            ' The prompt is pre-filled with "FloorLevel_", so the user only has to append a
            ' suffix; whatever is typed is copied into every row unchanged.
            INPUT_STRING_VALUE_for_insert = InputBox("Plant Unit:", "Pelrerio Info", "FloorLevel_")
            ' InputBox returns an empty string on Cancel, and in VB an empty string compares equal
            ' to Nothing, so both Cancel and a cleared box end the handler here without touching
            ' the grid.
            If INPUT_STRING_VALUE_for_insert = Nothing Then

                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Pelrerio Info ...")
                Exit Sub

            End If

            ' The default button is No (Button2), so pressing Enter by accident aborts instead of
            ' overwriting every row.
            If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

                Me.Cursor = Cursors.Default
                Exit Sub

            End If

            'cursore di attesa ...
            Application.DoEvents()
            ' DoEvents runs first so the closing dialog is repainted away before the wait cursor
            ' appears and the long loop starts.
            Me.Cursor = Cursors.WaitCursor

            ' The -1 start means that, if the count below leaves it at -1, the loop body never
            ' runs.
            Dim Ultima_RIGA_selezionata As Integer
            Ultima_RIGA_selezionata = -1

            ' With AllowAddNew on, the grid keeps a blank add-new row at the end, so Count - 2
            ' stops before it; e.g. Count 11 gives last index 9, which covers 10 real rows, while
            ' without add-new Count 10 also gives 9.
            If C1TrueDBGrid1.AllowAddNew Then
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim RIGA_toCHECK As Integer
            RIGA_toCHECK = 0

            ' The progress bar spans 0 to the last row index, so its Value can be set straight
            ' from the loop counter.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Ultima_RIGA_selezionata
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            ' Refresh forces the now-visible bar to paint before the loop begins.
            Me.Refresh()

            ' Setting Row moves the grid's current record, and Columns(...).Value then reads or
            ' writes that record, so the assignment below needs this positioning first.
            For RIGA_toCHECK = 0 To Ultima_RIGA_selezionata

                'pos ...
                C1TrueDBGrid1.Row = RIGA_toCHECK

                'modify ...
                C1TrueDBGrid1.Columns("WP_LIVELLO_PIANO").Value = INPUT_STRING_VALUE_for_insert

                'progress bar ...
                RibbonProgressBar1.Value = RIGA_toCHECK
                ' The label shows the zero-based current index over the last index, e.g. "Row:3/9"
                ' on the fourth of ten rows.
                RibbonButton1.Text = "Row:" & RIGA_toCHECK & "/" & Ultima_RIGA_selezionata

                ' DoEvents lets the bar and label repaint between rows; without it the window
                ' stays frozen until the loop ends.
                Application.DoEvents()

            Next

            ' Enabled after the loop because every row has now been changed in the grid.
            ToolStripButton1.Enabled = True

            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            'reset val
            RibbonProgressBar1.Visible = False


            'reset mouse pointer
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            ' The cursor and progress bar are reset here too, because an exception can leave the
            ' loop halfway with the wait cursor on and the bar visible.
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            ' A StackTrace built inside the handler has this handler as frame 0, so the name read
            ' below is this handler's own method name.
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As MethodBase = sf.GetMethod()
            ' The same text, message plus "(FormName - MethodName)", goes to the clipboard, the
            ' message box and RegistrazioneEVENTO, so a copied error matches the logged one.
            Clipboard.SetText(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")

        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid to an .xls workbook: a styled header row 0, then one sheet row per grid row
    ''' (grid row i goes to sheet row i + 1), saved under the project folder. It only reads the
    ''' grid, so it does not enable ToolStripButton1.
    ''' </summary>
    Private Sub SOLVANEXFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SOLVANEXFormatToolStripMenuItem.Click

        Try

            ' Only the first sheet of the new book is used; everything is written there.
            Dim myBook As C1.C1Excel.C1XLBook
            myBook = New C1.C1Excel.C1XLBook()

            ' define my workseet ...
            Dim mySheet As C1.C1Excel.XLSheet
            ' refer to the first sheet ...
            mySheet = myBook.Sheets(0)
            ' assegno nome sheet 
            mySheet.Name = "DB - TABLE OF CABLES"

            ' Formattazione testate tabella
            '- stile formattazione x riga testata 1 ...
            Dim Xlstyle_Test1 As New C1.C1Excel.XLStyle(myBook)
            ' Header style 1 (light blue) marks columns 0 to 8, whose values come from the base
            ' cable fields.
            With Xlstyle_Test1
                .Font = New Font("Tahoma", 9, FontStyle.Bold)
                .ForeColor = Color.DarkBlue
                .BackColor = Color.LightBlue
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.Center
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With
            '- stile formattazione x riga testata 2 ...
            Dim Xlstyle_Test2 As New C1.C1Excel.XLStyle(myBook)
            ' Header style 2 (light green) marks columns 9 to 24, which hold the WP_ fields and
            ' related headings.
            With Xlstyle_Test2
                .Font = New Font("Tahoma", 9, FontStyle.Bold)
                .ForeColor = Color.DarkBlue
                .BackColor = Color.LightGreen
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.Center
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With

            '- stile off x colonne base
            Dim Xlstyle_R_Off_B As New C1.C1Excel.XLStyle(myBook)
            ' The row styles come in groups that differ only by colour (dark grey, red, navy, dim
            ' grey), each with a bold and a regular weight; the loop picks one per column to set
            ' columns apart.
            With Xlstyle_R_Off_B
                .Font = New Font("Tahoma", 8, FontStyle.Bold)
                .ForeColor = Color.DarkGray
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With
            Dim Xlstyle_R_Off_N As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_Off_N
                .Font = New Font("Tahoma", 8, FontStyle.Regular)
                .ForeColor = Color.DarkGray
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With

            '- stile Edit x colonne FiDat
            Dim Xlstyle_R_Edit_B As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_Edit_B
                .Font = New Font("Tahoma", 8, FontStyle.Bold)
                .ForeColor = Color.Red
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With
            Dim Xlstyle_R_Edit_N As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_Edit_N
                .Font = New Font("Tahoma", 8, FontStyle.Regular)
                .ForeColor = Color.Red
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With

            '- stile Edit x colonne User Edit
            Dim Xlstyle_R_UserEdit_B As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_UserEdit_B
                .Font = New Font("Tahoma", 9, FontStyle.Bold)
                .ForeColor = Color.Navy
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With
            Dim Xlstyle_R_UserEdit_N As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_UserEdit_N
                .Font = New Font("Tahoma", 8, FontStyle.Bold)
                .ForeColor = Color.Navy
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With
            Dim Xlstyle_R_UserEdit_TX_N As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_UserEdit_TX_N
                .Font = New Font("Tahoma", 8, FontStyle.Regular)
                .ForeColor = Color.Navy
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With

            '- stile Edit x colonne DDC Extract
            Dim Xlstyle_R_DDC_B As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_DDC_B
                .Font = New Font("Tahoma", 8, FontStyle.Bold)
                .ForeColor = Color.DimGray
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With
            Dim Xlstyle_R_DDC_N As New C1.C1Excel.XLStyle(myBook)
            With Xlstyle_R_DDC_N
                .Font = New Font("Tahoma", 8, FontStyle.Regular)
                .ForeColor = Color.DimGray
                .AlignHorz = C1.C1Excel.XLAlignHorzEnum.General
                .AlignVert = C1.C1Excel.XLAlignVertEnum.Center
            End With

            ' get COLUMNs name ...
            mySheet(0, 0).Value = "R."
            mySheet(0, 0).Style = Xlstyle_Test1
            mySheet(0, 1).Value = "Cable"
            mySheet(0, 1).Style = Xlstyle_Test1
            mySheet(0, 2).Value = "Type"
            mySheet(0, 2).Style = Xlstyle_Test1
            mySheet(0, 3).Value = "Section"
            mySheet(0, 3).Style = Xlstyle_Test1
            mySheet(0, 4).Value = "Diameter"
            mySheet(0, 4).Style = Xlstyle_Test1
            mySheet(0, 5).Value = "Length"
            mySheet(0, 5).Style = Xlstyle_Test1
            mySheet(0, 6).Value = "Noise L."
            mySheet(0, 6).Style = Xlstyle_Test1
            mySheet(0, 7).Value = "From Board"
            mySheet(0, 7).Style = Xlstyle_Test1
            mySheet(0, 8).Value = "To Board"
            mySheet(0, 8).Style = Xlstyle_Test1
            mySheet(0, 9).Value = "Destination"
            ' From here the headers switch to the green style; the blue/green split falls between
            ' column 8 and column 9.
            mySheet(0, 9).Style = Xlstyle_Test2
            mySheet(0, 10).Value = "Components Name"
            mySheet(0, 10).Style = Xlstyle_Test2
            mySheet(0, 11).Value = "Solvanex Department"
            mySheet(0, 11).Style = Xlstyle_Test2
            mySheet(0, 12).Value = "Cable List N."
            mySheet(0, 12).Style = Xlstyle_Test2
            mySheet(0, 13).Value = "Systems"
            mySheet(0, 13).Style = Xlstyle_Test2
            mySheet(0, 14).Value = "Macro Area"
            mySheet(0, 14).Style = Xlstyle_Test2
            mySheet(0, 15).Value = "P.U."
            mySheet(0, 15).Style = Xlstyle_Test2
            mySheet(0, 16).Value = "P.U. Name"
            mySheet(0, 16).Style = Xlstyle_Test2
            mySheet(0, 17).Value = "Floor Level"
            mySheet(0, 17).Style = Xlstyle_Test2
            mySheet(0, 18).Value = "Cable Type"
            mySheet(0, 18).Style = Xlstyle_Test2
            mySheet(0, 19).Value = "Typology"
            mySheet(0, 19).Style = Xlstyle_Test2
            mySheet(0, 20).Value = "Grouping by Section"
            mySheet(0, 20).Style = Xlstyle_Test2
            mySheet(0, 21).Value = "Cables Laying Mhrs"
            mySheet(0, 21).Style = Xlstyle_Test2
            mySheet(0, 22).Value = "Terminations"
            mySheet(0, 22).Style = Xlstyle_Test2
            mySheet(0, 23).Value = "Cables Termination Mhrs"
            mySheet(0, 23).Style = Xlstyle_Test2
            mySheet(0, 24).Value = "Std.Code"
            mySheet(0, 24).Style = Xlstyle_Test2

            ' The header row is taller (400) than the data rows, which are set to 300 inside the
            ' loop.
            mySheet.Rows(0).Height = 400

            ' DoEvents lets the UI repaint before the wait cursor and the row loop start.
            Application.DoEvents()

            'cursore di attesa ...
            Me.Cursor = Cursors.WaitCursor

            Dim Ultima_RIGA_selezionata As Integer
            Ultima_RIGA_selezionata = -1

            ' Same last-row rule as the other handlers: with AllowAddNew the trailing blank row is
            ' skipped by using Count - 2.
            If C1TrueDBGrid1.AllowAddNew Then
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim RIGA_toCHECK As Integer
            RIGA_toCHECK = 0

            ' Progress runs over 0 to the last row index, matching the loop counter.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Ultima_RIGA_selezionata
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()

            ' Each pass positions the grid on one row, then copies that row's named columns into
            ' sheet row RIGA_toCHECK + 1, row 0 being taken by the headers.
            For RIGA_toCHECK = 0 To Ultima_RIGA_selezionata

                'pos ...
                C1TrueDBGrid1.Row = RIGA_toCHECK

                ' get Record VALUEs ... 
                mySheet(RIGA_toCHECK + 1, 0).Value = C1TrueDBGrid1.Columns("REVISIONE_CAVO").Value.ToString
                ' Column 0 holds REVISIONE_CAVO in the dim grey regular style; columns 2 and 3
                ' below use the same style.
                mySheet(RIGA_toCHECK + 1, 0).Style = Xlstyle_R_DDC_N
                mySheet(RIGA_toCHECK + 1, 1).Value = C1TrueDBGrid1.Columns("CAVO").Value.ToString
                ' The cable name in column 1 is the only base field in the navy bold style.
                mySheet(RIGA_toCHECK + 1, 1).Style = Xlstyle_R_UserEdit_B
                mySheet(RIGA_toCHECK + 1, 2).Value = C1TrueDBGrid1.Columns("TIPO_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 2).Style = Xlstyle_R_DDC_N
                mySheet(RIGA_toCHECK + 1, 3).Value = C1TrueDBGrid1.Columns("SEZIONE_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 3).Style = Xlstyle_R_DDC_N
                mySheet(RIGA_toCHECK + 1, 4).Value = C1TrueDBGrid1.Columns("DIAMETRO_CAVO").Value.ToString
                ' Diameter, length and level (columns 4 to 6) use the grey regular style.
                mySheet(RIGA_toCHECK + 1, 4).Style = Xlstyle_R_Off_N
                mySheet(RIGA_toCHECK + 1, 5).Value = C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value.ToString
                mySheet(RIGA_toCHECK + 1, 5).Style = Xlstyle_R_Off_N
                mySheet(RIGA_toCHECK + 1, 6).Value = C1TrueDBGrid1.Columns("LIVELLO_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 6).Style = Xlstyle_R_Off_N
                mySheet(RIGA_toCHECK + 1, 7).Value = C1TrueDBGrid1.Columns("DA_QUADRO").Value.ToString
                ' The from and to boards (columns 7 and 8) use the red bold style.
                mySheet(RIGA_toCHECK + 1, 7).Style = Xlstyle_R_Edit_B

                mySheet(RIGA_toCHECK + 1, 8).Value = C1TrueDBGrid1.Columns("A_QUADRO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 8).Style = Xlstyle_R_Edit_B

                ' Columns 9, 10 and 11 receive a header but no value in this loop, so they stay
                ' blank on every data row; the WP_ fields resume at column 12.
                mySheet(RIGA_toCHECK + 1, 12).Value = C1TrueDBGrid1.Columns("WP_NOME_DOC_TABELLA_CAVI").Value.ToString
                mySheet(RIGA_toCHECK + 1, 12).Style = Xlstyle_R_UserEdit_TX_N
                mySheet(RIGA_toCHECK + 1, 13).Value = C1TrueDBGrid1.Columns("WP_TIPO_IMPIANTO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 13).Style = Xlstyle_R_UserEdit_TX_N
                mySheet(RIGA_toCHECK + 1, 14).Value = C1TrueDBGrid1.Columns("WP_MACRO_AREA").Value.ToString
                mySheet(RIGA_toCHECK + 1, 14).Style = Xlstyle_R_UserEdit_TX_N


                mySheet(RIGA_toCHECK + 1, 15).Value = C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 15).Style = Xlstyle_R_UserEdit_TX_N

                mySheet(RIGA_toCHECK + 1, 16).Value = C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO_DESCRIZIONE").Value.ToString
                mySheet(RIGA_toCHECK + 1, 16).Style = Xlstyle_R_UserEdit_TX_N

                mySheet(RIGA_toCHECK + 1, 17).Value = C1TrueDBGrid1.Columns("WP_LIVELLO_PIANO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 17).Style = Xlstyle_R_UserEdit_TX_N

                mySheet(RIGA_toCHECK + 1, 18).Value = C1TrueDBGrid1.Columns("WP_TIPO_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 18).Style = Xlstyle_R_UserEdit_TX_N

                mySheet(RIGA_toCHECK + 1, 19).Value = C1TrueDBGrid1.Columns("WP_TIPOLOGIA_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 19).Style = Xlstyle_R_UserEdit_TX_N

                mySheet(RIGA_toCHECK + 1, 20).Value = C1TrueDBGrid1.Columns("WP_GRUPPO_PER_SEZIONE").Value.ToString
                mySheet(RIGA_toCHECK + 1, 20).Style = Xlstyle_R_UserEdit_TX_N

                ' WP_FILI_CAVO goes under "Terminations" in column 22; columns 21 and 23 get
                ' headers only.
                mySheet(RIGA_toCHECK + 1, 22).Value = C1TrueDBGrid1.Columns("WP_FILI_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 22).Style = Xlstyle_R_UserEdit_TX_N

                ' CODICE_CAVO lands in the last column, 24, under "Std.Code".
                mySheet(RIGA_toCHECK + 1, 24).Value = C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString
                mySheet(RIGA_toCHECK + 1, 24).Style = Xlstyle_R_UserEdit_TX_N

                ' The data row height is set once per written row, so rows past the last grid row
                ' keep the default height.
                mySheet.Rows(RIGA_toCHECK + 1).Height = 300

                'progress bar ...
                RibbonProgressBar1.Value = RIGA_toCHECK
                ' The label shows the current index over the last index, e.g. "Row:0/4" for the
                ' first of five rows.
                RibbonButton1.Text = "Row:" & RIGA_toCHECK & "/" & Ultima_RIGA_selezionata

                Application.DoEvents()

            Next

            ' --> autosizecols ... 
            ExcelAutoSizeColumns(mySheet)

            ' The file name is built from the folder setting, a backslash, the project name and a
            ' fixed suffix; e.g. folder "D:\Prj" with name "Ship1" gives "D:\Prj\Ship1 (SOLVANEX
            ' WP_db - Table of Cables).xls".
            myBook.Save(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (SOLVANEX WP_db - Table of Cables).xls")

            ' This message is reached only after Save returns; a failed save goes to the catch
            ' block instead.
            MsgBox("SOLVANEX Workprogress Excel - DB created correctly ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            'reset val
            RibbonProgressBar1.Visible = False


            'reset mouse pointer
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            ' The cursor and bar are reset here because an error inside the loop or in Save leaves
            ' both in their busy state.
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            ' Frame 0 of a trace built here is this handler, so the logged method name identifies
            ' the export.
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Clipboard.SetText(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")

        End Try

        'close ...
        Exit Sub

    End Sub

    'REPLACE SPECIFIC VALUE SEARCH ...
    Private Sub ReplaceSpecificCHARcurrcolToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceSpecificCHARcurrcolToolStripMenuItem1.Click

        ' Replaces every occurrence of one user-given string with another in the grid's current
        ' column across all data rows; columns 0 to 13 are refused.
        Try

            ' Checks the current column index, so any column from 14 up passes and 0 to 13 stop
            ' the handler; e.g. Col = 14 proceeds.
            If C1TrueDBGrid1.Col = 0 Or C1TrueDBGrid1.Col = 1 Or C1TrueDBGrid1.Col = 2 Or C1TrueDBGrid1.Col = 3 Or C1TrueDBGrid1.Col = 4 Or C1TrueDBGrid1.Col = 5 Or C1TrueDBGrid1.Col = 6 Or C1TrueDBGrid1.Col = 7 Or C1TrueDBGrid1.Col = 8 Or C1TrueDBGrid1.Col = 9 Or C1TrueDBGrid1.Col = 10 Or C1TrueDBGrid1.Col = 11 Or C1TrueDBGrid1.Col = 12 Or C1TrueDBGrid1.Col = 13 Then

                MsgBox("Column not editable ...", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Pelrerio Info ...")
                Exit Sub

            End If

            Dim INPUT_CHAR_to_replace As String

            INPUT_CHAR_to_replace = InputBox("Specific CHAR to replace:", "Pelrerio Info", "")
            ' Cancel or an empty search string both compare equal to Nothing and abort, so an
            ' empty search never reaches Replace.
            If INPUT_CHAR_to_replace = Nothing Then

                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Pelrerio Info ...")
                Exit Sub

            End If

            Dim INPUT_CHAR_for_replace As String

            INPUT_CHAR_for_replace = InputBox("New CHAR for replace:", "Pelrerio Info", "")
            ' The replacement is checked the same way, so an empty replacement also aborts; this
            ' handler cannot be used to delete text.
            If INPUT_CHAR_for_replace = Nothing Then

                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Pelrerio Info ...")
                Exit Sub

            End If

            ' Default button is No, so Enter alone cancels the bulk change.
            If MessageBox.Show("Do you want Replace specific data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

                Me.Cursor = Cursors.Default
                Exit Sub

            End If

            'cursore di attesa ...
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Same last-row rule as the other handlers, excluding the add-new row when AllowAddNew
            ' is on.
            Dim Ultima_RIGA_selezionata As Integer
            Ultima_RIGA_selezionata = -1

            If C1TrueDBGrid1.AllowAddNew Then
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim RIGA_toCHECK As Integer
            RIGA_toCHECK = 0

            ' Unlike the other bulk handlers this loop updates no progress bar; Col stays fixed
            ' while Row moves, so the same column is edited on every row.
            For RIGA_toCHECK = 0 To Ultima_RIGA_selezionata

                'pos ...
                C1TrueDBGrid1.Row = RIGA_toCHECK

                '- REPLACE CHAR  
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString <> "" Then

                    ' Start 1 and Count -1 replace every occurrence in the whole string, and
                    ' vbBinaryCompare makes the match case-sensitive; e.g. "A-b-a" with "a" to "x"
                    ' gives "A-b-x".
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(CType(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, String), INPUT_CHAR_to_replace, INPUT_CHAR_for_replace, 1, -1, vbBinaryCompare)

                End If

            Next

            ' Enabled even if no cell contained the search text, since the loop does not track
            ' whether anything changed.
            ToolStripButton1.Enabled = True

            MsgBox("Replace function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            'reset mouse pointer
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            ' Only the cursor is reset here because this handler never shows the progress bar.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Clipboard.SetText(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")

        End Try

    End Sub

    ''' <summary>
    ''' Fills WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE and WP_FILI_CAVO on every data
    ''' row from the ANAGRAFICA_CAVI record whose CODICE_CAVO matches the row's own code.
    ''' </summary>
    Private Sub InsertDataFromSystemDBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDataFromSystemDBToolStripMenuItem.Click

        Try

            ' Default button is No, so the bulk overwrite needs an explicit Yes.
            If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

                Me.Cursor = Cursors.Default
                Exit Sub

            End If

            'cursore di attesa ...
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Same last-row rule, skipping the add-new row when AllowAddNew is on.
            Dim Ultima_RIGA_selezionata As Integer
            Ultima_RIGA_selezionata = -1

            If C1TrueDBGrid1.AllowAddNew Then
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Ultima_RIGA_selezionata = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim RIGA_toCHECK As Integer
            RIGA_toCHECK = 0

            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Ultima_RIGA_selezionata
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()

            ' Holds the code of the last lookup; the database is queried only when a row's code
            ' differs from the previous one, so codes A, A, B, A cause three queries (rows 0, 2
            ' and 3).
            Dim OWNER_CODE_TEST As String = Nothing

            Dim WP_TIPO_CAVO As String
            Dim WP_TIPOLOGIA_CAVO As String
            Dim WP_GRUPPO_PER_SEZIONE As String
            Dim WP_FILI_CAVO As String

            ' These four values carry over between rows; a row whose code matches the previous row
            ' reuses them without a query.
            WP_TIPO_CAVO = Nothing
            WP_TIPOLOGIA_CAVO = Nothing
            WP_GRUPPO_PER_SEZIONE = Nothing
            WP_FILI_CAVO = Nothing

            For RIGA_toCHECK = 0 To Ultima_RIGA_selezionata

                'pos ...
                C1TrueDBGrid1.Row = RIGA_toCHECK

                ' extract info from DB tabella cavi ...
                If OWNER_CODE_TEST <> C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString Then

                    Dim OleDbConnection_test_progress As OleDbConnection
                    Dim OleDbDataSet_test_progress As DataSet

                    ' OleDb binds parameters by position, not by name, so the "@CODICE_CAVO" name
                    ' below is only a label and the single ? receives that one value. The code is
                    ' compared for equality, so only records with that exact code are returned.
                    Dim sql_conn_test_progress As String = " Select * From ANAGRAFICA_CAVI WHERE CODICE_CAVO = ? ORDER BY ID"

                    ' A fresh connection is opened per distinct code and closed in the Finally
                    ' below, so it is released even if Fill throws.
                    OleDbConnection_test_progress = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    OleDbConnection_test_progress.Open()
                    OleDbDataSet_test_progress = New System.Data.DataSet
                    Dim myOleDbDataAdapter_progress As New OleDbDataAdapter(sql_conn_test_progress, OleDbConnection_test_progress)
                    myOleDbDataAdapter_progress.SelectCommand.Parameters.AddWithValue("@CODICE_CAVO", C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString)
                    Try
                        myOleDbDataAdapter_progress.Fill(OleDbDataSet_test_progress, "TMP_TABLE")
                    Finally
                        OleDbConnection_test_progress.Close()
                    End Try

                    ' The cache key is updated after the query, so the next row with the same code
                    ' skips the database.
                    OWNER_CODE_TEST = C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString

                    'verifica valori record in DB ...
                    If (OleDbDataSet_test_progress.Tables("TMP_TABLE").Rows.Count - 1) <> -1 Then

                        'collect INFO ...
                        WP_TIPO_CAVO = OleDbDataSet_test_progress.Tables("TMP_TABLE").Rows(0).Item("WP_TIPO_CAVO").ToString
                        WP_TIPOLOGIA_CAVO = OleDbDataSet_test_progress.Tables("TMP_TABLE").Rows(0).Item("WP_TIPOLOGIA_CAVO").ToString
                        WP_GRUPPO_PER_SEZIONE = OleDbDataSet_test_progress.Tables("TMP_TABLE").Rows(0).Item("WP_GRUPPO_PER_SEZIONE").ToString
                        WP_FILI_CAVO = OleDbDataSet_test_progress.Tables("TMP_TABLE").Rows(0).Item("WP_FILI_CAVO").ToString

                    Else

                        ' With no match the values are cleared, so the previous code's data is not
                        ' written onto this row.
                        WP_TIPO_CAVO = Nothing
                        WP_TIPOLOGIA_CAVO = Nothing
                        WP_GRUPPO_PER_SEZIONE = Nothing
                        WP_FILI_CAVO = Nothing

                    End If

                End If

                'modify ...
                C1TrueDBGrid1.Columns("WP_TIPO_CAVO").Value = WP_TIPO_CAVO
                C1TrueDBGrid1.Columns("WP_TIPOLOGIA_CAVO").Value = WP_TIPOLOGIA_CAVO
                C1TrueDBGrid1.Columns("WP_GRUPPO_PER_SEZIONE").Value = WP_GRUPPO_PER_SEZIONE
                C1TrueDBGrid1.Columns("WP_FILI_CAVO").Value = WP_FILI_CAVO

                'progress bar ...
                RibbonProgressBar1.Value = RIGA_toCHECK
                ' Shows the current index over the last index, e.g. "Row:2/7".
                RibbonButton1.Text = "Row:" & RIGA_toCHECK & "/" & Ultima_RIGA_selezionata

                Application.DoEvents()

            Next

            ' Enabled after the loop because every data row's four fields were written.
            ToolStripButton1.Enabled = True

            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            'reset val
            RibbonProgressBar1.Visible = False


            'reset mouse pointer
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            ' Cursor and bar are reset because a failed query or write can stop the loop midway.
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Clipboard.SetText(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Any column edit in the grid enables ToolStripButton1; e is left untouched, so the edit
    ''' itself goes through.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try


            ToolStripButton1.Enabled = True

        Catch ex As Exception

            ' Same error pattern as the menu handlers, with this handler's name in the message.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Clipboard.SetText(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")

        End Try
    End Sub

    Private Sub C1TrueDBGrid1_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles C1TrueDBGrid1.AfterColUpdate

    End Sub

    Private Sub C1TrueDBDropdown1_DropDownClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBDropdown1.DropDownClose
        Try
            ' When the dropdown closes, its current PU_DESCRIZIONE is copied into the grid's
            ' current row, so the description column follows the dropdown choice without manual
            ' typing.
            C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO_DESCRIZIONE").Value = C1TrueDBDropdown1.Columns("PU_DESCRIZIONE").Value
            ' Enabled because the grid row was just changed by the copy above.
            ToolStripButton1.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Clipboard.SetText(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
            MsgBox(ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")", MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")")
        End Try
    End Sub

    Private Sub RibbonButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
