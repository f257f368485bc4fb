' When the form loads, reads every row of TABELLA_BILL_OF_MATERIAL ordered by ID over OleDb into a
' DataSet, binds it to a Crystal Reports file named by a setting and shows it in the viewer.
' Parameters supply a title chosen by report name and the project name as document number. Any
' exception is copied to the clipboard, shown and passed to RegistrazioneEVENTO.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO

Public Class PRJ_Bill_of_MATERIAL_REPORT
    Private Sub Form1report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()

            Using conn1 As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                conn1.Open()

                Dim strSQL As String = "Select * From TABELLA_BILL_OF_MATERIAL ORDER BY ID"
                Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, conn1)
                Dim ds As New DataSet
                ' Fill names the table so that SetDataSource can look it up again; both names must
                ' match.
                da.Fill(ds, "TABELLA_BILL_OF_MATERIAL")
                Dim rptDoc As New ReportDocument

                Dim NomeReport As String = My.Settings.BGA_Bill_of_MATERIAL_REPORT
                Dim fileName As String = Application.StartupPath & "\" & NomeReport & ".rpt"

                ' A missing .rpt ends the load with a message, and leaving the Using block still
                ' closes the connection.
                If Not File.Exists(fileName) Then
                    MsgBox("Unable to locate report file:" & vbCrLf & fileName)
                    Exit Sub
                End If

                rptDoc.Load(Application.StartupPath & "\" & NomeReport & ".rpt")
                rptDoc.SetDataSource(ds.Tables("TABELLA_BILL_OF_MATERIAL"))
                ' Only these two report names get a TitoloBOM value here; any other name leaves it
                ' unset by this code.
                If My.Settings.BGA_Bill_of_MATERIAL_REPORT = "PRJ_Bill_of_MATERIAL_BOM-TC" Then
                    rptDoc.SetParameterValue("TitoloBOM", "Bill of Material - TABLE")
                ElseIf My.Settings.BGA_Bill_of_MATERIAL_REPORT = "PRJ_Bill_of_MATERIAL_TC-WP" Then
                    rptDoc.SetParameterValue("TitoloBOM", "Summary Work PROGRESS on site - TABLE")
                End If
                rptDoc.SetParameterValue("DocumentNUMBER", "Document: " & My.Settings.ProjectNAME)

                CrystalReportViewer1.ReportSource = rptDoc
                CrystalReportViewer1.Refresh()
                CrystalReportViewer1.ShowRefreshButton = False
                '-----------questo disabilita il tasto chiudi
                CrystalReportViewer1.ShowCloseButton = False

                CrystalReportViewer1.ShowGroupTreeButton = False

                CrystalReportViewer1.Zoom(2)

                ' The flags are combined with Or, so exporting offers just PDF and Excel record
                ' format.
                CrystalReportViewer1.AllowedExportFormats = CrystalDecisions.Shared.ViewerExportFormats.PdfFormat Or CrystalDecisions.Shared.ViewerExportFormats.ExcelRecordFormat
            End Using

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built without arguments describes the current method, so the message
            ' names this load handler.
            Dim st As StackFrame = New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(errore)
            MsgBox(errore, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub

End Class
