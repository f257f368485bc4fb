' When the form loads, it reads every row of an ANAGRAFICA_ table, ordered by ID, through OleDb
' and shows them in a Crystal Reports viewer using a matching .rpt layout from the startup folder.
' If anything fails, the error is shown to the user, copied to the clipboard and logged through
' RegistrazioneEVENTO.
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class PRJ_Anag_REPORT


    Private Sub Form1report_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cn As OleDbConnection = Nothing
        Try
            Application.DoEvents()
            Cursor = Windows.Forms.Cursors.WaitCursor


            cn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            cn.Open()


            '----------------------------------------------------------------
            '../Anagrafica
            '----------------------------------------------------------------
            Dim SQL As String = "Select * From ANAGRAFICA_" & My.Settings.Anag_CORRENTI & " ORDER BY ID"

            ' The Anag_CORRENTI setting supplies one suffix for the table, the DataSet table and
            ' the report file, so for a suffix X the code reads ANAGRAFICA_X and loads
            ' Anag_REPORT_X.rpt.
            Dim da As New OleDbDataAdapter(SQL, cn)
            Dim ds As New DataSet()

            da.Fill(ds, "ANAGRAFICA_" & My.Settings.Anag_CORRENTI)

            Dim crReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument

            Dim reportName As String = "Anag_REPORT_" & My.Settings.Anag_CORRENTI
            Dim reportFileName As String = Application.StartupPath & "\" & reportName & ".rpt"

            ' A missing layout ends the load with an empty viewer, and the Finally block still
            ' disposes the connection.
            If Not IO.File.Exists(reportFileName) Then
                MsgBox("Unable to locate report file:" & vbCrLf & reportFileName)
                Cursor = Cursors.Default
                Exit Sub
            End If

            crReportDocument.Load(Application.StartupPath & "\" & reportName & ".rpt")

            ' The lookup uses the same name given to Fill, so the report gets the rows already
            ' read into memory.
            crReportDocument.SetDataSource(ds.Tables("ANAGRAFICA_" & My.Settings.Anag_CORRENTI))
            CrystalReportViewer1.ReportSource = crReportDocument
            CrystalReportViewer1.Refresh()
            CrystalReportViewer1.ShowRefreshButton = False
            CrystalReportViewer1.ShowCloseButton = False
            CrystalReportViewer1.ShowGroupTreeButton = False
            CrystalReportViewer1.ReportSource = crReportDocument
            CrystalReportViewer1.AllowedExportFormats = 33


            Cursor = Cursors.Default


        Catch ex As Exception
            Cursor = Cursors.Default

            Clipboard.Clear()
            ' A new StackFrame describes this load handler, so the message names the form and the
            ' method where the error was caught.
            Dim sf As New StackFrame()
            Dim currentMethodName As System.Reflection.MethodBase = sf.GetMethod
            Dim strMsg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(strMsg)

            MsgBox(strMsg, MsgBoxStyle.Critical, "DalroZo error information ...")

            RegistrazioneEVENTO("Error: " & strMsg)

        Finally
            ' cn stays Nothing if the constructor throws, hence the check.
            If cn IsNot Nothing Then cn.Dispose()
        End Try

    End Sub


End Class
