' Shows a Crystal Reports summary, chosen by the Summary_PRINTOUTS setting, when the form loads.
' The setting value picks the OLE DB table to read (TABELLA_CAVI or TABELLA_PERCORSI, ordered by
' ID) and also the .rpt file of the same name in the startup folder. The table is filled into a
' DataSet under its own name. That DataTable becomes the report's data source, and the report is
' bound to CrystalReportViewer1. Any exception is shown on screen, copied to the clipboard and
' logged.
Imports System.Data.OleDb
Imports System.IO
Imports IO.File
Imports MioOleDbConnection
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

#Region "PRJ_Summary_PRINTOUTS"
''' <summary>
''' Il Report 
''' </summary>
''' <remarks></remarks>
Public Class PRJ_Summary_PRINTOUTS
    Private Sub PRJ_Summary_PRINTOUTS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            '_____________________________
            Using ConnOLEDB As New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                ConnOLEDB.Open()
                Dim strOLEDB As String
                ' The same setting value is tested three times below, so a new report kind needs a
                ' case in each Select to keep its query, fill and data source in step.
                Select Case My.Settings.Summary_PRINTOUTS
                    Case "Summ_PRINT-CABLE-Order_CODE"
                        strOLEDB = "Select * From TABELLA_CAVI ORDER BY ID"
                    Case "Summ_PRINT-CABLETRAY-Order_CODE"
                        strOLEDB = "Select * From TABELLA_PERCORSI ORDER BY ID"
                    ' For any other value no query text is set, and the later Selects neither fill
                    ' a table nor set a data source.
                    Case Else
                        strOLEDB = ""
                End Select
                Dim OleDbDataAdapter1 As New OleDb.OleDbDataAdapter(strOLEDB, ConnOLEDB)
                Dim OleDs1 As New DataSet
                Select Case My.Settings.Summary_PRINTOUTS
                    Case "Summ_PRINT-CABLE-Order_CODE"
                        ' Filling under the table name lets the later Tables lookup find this same
                        ' DataTable.
                        OleDbDataAdapter1.Fill(OleDs1, "TABELLA_CAVI")
                    Case "Summ_PRINT-CABLETRAY-Order_CODE"
                        OleDbDataAdapter1.Fill(OleDs1, "TABELLA_PERCORSI")
                End Select

                Dim report As New ReportDocument()
                ' Carica il report nel viewer 
                Dim report_RPT_NAME As String = My.Settings.Summary_PRINTOUTS
                ' For example, the setting Summ_PRINT-CABLE-Order_CODE resolves to
                ' Summ_PRINT-CABLE-Order_CODE.rpt beside the executable.
                Dim reportPath As String = Application.StartupPath & "\" & report_RPT_NAME & ".rpt"

                ' Checking first turns a missing file into a message naming the path, and Exit Sub
                ' still leaves the Using block, so the connection is closed.
                If Not System.IO.File.Exists(reportPath) Then
                    MsgBox("Unable to locate report file:" & vbCrLf & reportPath)
                    Exit Sub

                End If

                report.Load(Application.StartupPath & "\" & report_RPT_NAME & ".rpt")
                ' Set the data source. 

                Select Case My.Settings.Summary_PRINTOUTS
                    Case "Summ_PRINT-CABLE-Order_CODE"
                        report.SetDataSource(OleDs1.Tables("TABELLA_CAVI"))
                    Case "Summ_PRINT-CABLETRAY-Order_CODE"
                        report.SetDataSource(OleDs1.Tables("TABELLA_PERCORSI"))
                End Select

                ' Set the report source for the CrystalReportViewer. 
                CrystalReportViewer1.ReportSource = report
                ' Refresh the CrystalReportViewer. 
                CrystalReportViewer1.Refresh()
                CrystalReportViewer1.ShowRefreshButton = False
                CrystalReportViewer1.ShowCloseButton = False
                CrystalReportViewer1.ShowGroupTreeButton = False

                ' Set the report source for the CrystalReportViewer. 
                Me.CrystalReportViewer1.ReportSource = report
                ' Set the allowed export formats. 
                Me.CrystalReportViewer1.AllowedExportFormats = (CType(33, Integer))
            End Using

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built with no arguments describes the current method, so the message
            ' names this Load handler along with the form.
            Dim st As New StackFrame
            Dim sf = st.GetMethod()
            Dim msgErr As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(msgErr)
            MsgBox(msgErr, MsgBoxStyle.Critical, "DalroZo error information ...")
            '--------------------------------------------------
            RegistrazioneEVENTO("Error: " & msgErr)
            Exit Sub
        End Try
    End Sub

End Class
#End Region
