Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO

''' <summary>
''' Loads the rows of one ANAGRAFICA table into a Crystal Reports viewer when the form opens. It
''' writes an event when the form opens and when it closes.
''' </summary>
Public Class Anag_REPORT
    ''' <summary>
    ''' When the form closes, this writes "CLOSE" followed by the form title to the event log. If
    ''' that fails, the error is handled the same way as in the Load handler.
    ''' </summary>
    Private Sub Anag_REPORT_FormClosed(sender As Object, e As System.EventArgs) Handles Me.FormClosed
        Try
            Call RegistrazioneEVENTO("CLOSE " & Me.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' The error text combines the exception message with this form's name and the running
            ' method's name, read from the current stack frame. It is copied to the clipboard so
            ' the user can paste it, then shown and logged.
            Dim currentMethodName = New StackFrame().GetMethod
            Dim Errmessage As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(Errmessage)
            MsgBox(Errmessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & Errmessage)
        End Try

    End Sub

    ''' <summary>
    ''' The Anag_CORRENTI setting picks both the table and the report file. For a value X, the form
    ''' reads table ANAGRAFICA_X and loads Anag_REPORT_X.rpt from the startup folder, so each value
    ''' needs both to exist.
    ''' </summary>
    Private Sub Form1report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' This lets waiting window messages run before the slow database and report work
            ' starts.
            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor


            ' The Using block closes the connection however the block ends, including the early
            ' Exit Sub below.
            Using cn As New OleDb.OleDbConnection(My.Settings.TORMEDOR_ANAG_strConn)

                cn.Open()

                Dim sTable_ANAGRAFICA As String = "Select * From ANAGRAFICA_" _
                                                & My.Settings.Anag_CORRENTI _
                                                & " ORDER BY ID"

                ' Fill names the new DataTable after the source table, so SetDataSource can look
                ' it up later under that same name.
                Dim cmd_ANAGRAFICA As New OleDb.OleDbDataAdapter(sTable_ANAGRAFICA, cn)


                ' Create data set
                Dim dsTab As New DataSet()

                ' Create Data Table in Data Set
                cmd_ANAGRAFICA.Fill(dsTab, "ANAGRAFICA_" & My.Settings.Anag_CORRENTI)


                ' Crystal Report Definition:

                ' Create Report Document Class
                Dim rpt As New ReportDocument

                Dim sReportName As String = "Anag_REPORT_" & My.Settings.Anag_CORRENTI

                Dim sReportFile As String = Application.StartupPath & "\" & sReportName & ".rpt"
                ' If the report file is missing, the cursor is reset, a message is shown and the
                ' handler exits. The viewer stays empty and no "OPEN" event is logged.
                If Not File.Exists(sReportFile) Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Unable to locate report file:" & vbCrLf & sReportFile)
                    Exit Sub
                End If


                rpt.Load(Application.StartupPath & "\" & sReportName & ".rpt")

                ' The report reads from the DataSet filled above, not from a live database query.
                rpt.SetDataSource(dsTab.Tables("ANAGRAFICA_" & My.Settings.Anag_CORRENTI))


                CrystalReportViewer1.ReportSource = rpt


                CrystalReportViewer1.Refresh()

                ' These lines hide the refresh, close and group-tree buttons on the viewer
                ' toolbar.
                CrystalReportViewer1.ShowRefreshButton = False
                CrystalReportViewer1.ShowCloseButton = False
                CrystalReportViewer1.ShowGroupTreeButton = False

                ' Define formato Stampa ....
                CrystalReportViewer1.ReportSource = rpt

                ' Salvataggio in PDF ed EXCEL
                CrystalReportViewer1.AllowedExportFormats = CType(CrystalDecisions.[Shared].ViewerExportFormats.PdfFormat Or CrystalDecisions.[Shared].ViewerExportFormats.ExcelRecordFormat, CrystalDecisions.[Shared].ViewerExportFormats)

                ' "OPEN" is logged only after the report has been bound and the viewer set up.
                Call RegistrazioneEVENTO("OPEN " & Me.Text)
                Me.Cursor = Cursors.Default
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethodName = New StackFrame().GetMethod
            Dim Errmessage As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(Errmessage)
            MsgBox(Errmessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & Errmessage)

        End Try
    End Sub

    ''' <summary>
    ''' This handler is empty.
    ''' </summary>
    Private Sub CrystalReportViewer1_Load(sender As Object, e As System.EventArgs) Handles CrystalReportViewer1.Load

    End Sub
End Class
