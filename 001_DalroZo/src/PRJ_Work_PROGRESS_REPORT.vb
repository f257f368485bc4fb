' Shows a Crystal Reports cable work-progress report when the form loads, and logs the form's
' opening and closing through BGA_Event_MANAGEMENT. Load runs a query taken from application
' settings over an OLE DB connection, fills one DataSet table named TABELLA_CAVI, then binds that
' table to a report file chosen by another setting. Both handlers share one error path: reset the
' cursor, build a message from the exception text, form name and method name, put it on the
' clipboard, show it and log it.
Imports System.Runtime.InteropServices
Imports System.Management

Public Class PRJ_Work_PROGRESS_REPORT

    ''' <summary>
    ''' Records the close in the event log; a failure here is reported the same way as in Load.
    ''' </summary>
    Private Sub PRJ_Work_PROGRESS_REPORT_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("CLOSE " & Me.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            ' StackFrame() with no arguments describes the current method, so the name is the
            ' handler's own.
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim errore As String
            errore = ex.Message & vbCrLf _
                   & "(" & Me.Name & " - " & currentMethodName & ")"
            ' The clipboard was cleared above, so it holds only this message for the user to
            ' paste.
            Clipboard.SetText(errore)
            MsgBox(errore, vbOKOnly + vbCritical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub

    Private Sub Form1report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Processes pending window messages before the cursor changes and the query blocks the
            ' UI thread.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'GESTIONE DATABASE 
            Dim PRJ_dbConn As New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            PRJ_dbConn.Open()

            Dim qrySel_PRJ As String = My.Settings.BGA_WorK_PROGRESS_REPORT_QRY
            Dim adapter_PRJ As New System.Data.OleDb.OleDbDataAdapter(qrySel_PRJ, PRJ_dbConn)
            Dim CavoDataSet_PRJ As New DataSet
            ' Finally disposes the connection whether or not Fill throws; the DataSet keeps the
            ' rows after the connection is gone.
            Try
                adapter_PRJ.Fill(CavoDataSet_PRJ, "TABELLA_CAVI")
            Finally
                PRJ_dbConn.Dispose()
            End Try

            'REPORT crystal
            Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' The setting picks the layout: ALL_CABLE uses PRJ_Work_PROGRESS.rpt and ALL_CABLE_WEB
            ' uses PRJ_Work_PROGRESS_WEB.rpt, both from the startup folder, bound to the same
            ' table, with different TitoloBGA titles.
            If My.Settings.BGA_WorK_PROGRESS_REPORT = "ALL_CABLE" Then
                Dim fileRPT As String = "PRJ_Work_PROGRESS"
                'Controllo esistenza file
                If Not System.IO.File.Exists(Application.StartupPath & "\" & fileRPT & ".rpt") Then
                    MsgBox("Unable to locate report file:" & vbCrLf & Application.StartupPath & "\" & fileRPT & ".rpt")
                    Me.Cursor = Cursors.Default
                    ' Leaving here skips the viewer setup and the OPEN log entry.
                    Exit Sub
                Else
                    Report.Load(Application.StartupPath & "\" & fileRPT & ".rpt")
                    Report.SetDataSource(CavoDataSet_PRJ.Tables("TABELLA_CAVI"))
                    Report.SetParameterValue("TitoloBGA", "Work PROGRESS on site (List global cables by code)")
                End If
            Else
                If My.Settings.BGA_WorK_PROGRESS_REPORT = "ALL_CABLE_WEB" Then
                    Dim fileRPT As String = "PRJ_Work_PROGRESS_WEB"
                    'Controllo esistenza file
                    If Not System.IO.File.Exists(Application.StartupPath & "\" & fileRPT & ".rpt") Then
                        MsgBox("Unable to locate report file:" & vbCrLf & Application.StartupPath & "\" & fileRPT & ".rpt")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        Report.Load(Application.StartupPath & "\" & fileRPT & ".rpt")
                        Report.SetDataSource(CavoDataSet_PRJ.Tables("TABELLA_CAVI"))
                        Report.SetParameterValue("TitoloBGA", "Work PROGRESS on site WEB ver. (List global cables by code)")
                    End If
                End If
            End If

            ' Set after the branch so the project name goes into whichever report was loaded.
            Report.SetParameterValue("DocumentNUMBER", "Document: " & My.Settings.ProjectNAME)

            ' add it to the viewer
            Me.CrystalReportViewer1.ReportSource = Report

            Me.CrystalReportViewer1.Refresh()
            Me.CrystalReportViewer1.ShowRefreshButton = False

            Me.CrystalReportViewer1.ShowCloseButton = False
            Me.CrystalReportViewer1.ShowGroupTreeButton = False
            Me.CrystalReportViewer1.Zoom(2)

            Me.CrystalReportViewer1.AllowedExportFormats = 33

            ' OPEN is logged only once the viewer is configured, so a failed load leaves an Error
            ' entry instead.
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("OPEN " & Me.Text)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame()
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim errore As String
            errore = ex.Message & vbCrLf _
                   & "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(errore)
            MsgBox(errore, vbOKOnly + vbCritical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub
End Class
