' Provides two form helpers: one widens each column of an Excel sheet to fit its widest displayed
' cell text, and one rescales the form's grid by a factor. The grid scaling multiplies the
' BGA_Zoom_ fields rather than the grid's current values, so repeated calls do not compound.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid

Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

#Region "EXCEL AUTOFIT"

    Private Sub ExcelAutoSizeColumns(ByVal sheet As XLSheet)
        ' This book is used only to supply the default font for cells whose style has no font.
        Dim book As New C1XLBook()
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            For c As Integer = 0 To sheet.Columns.Count - 1
                Dim maxWidth As Integer = -1
                For r As Integer = 0 To sheet.Rows.Count - 1
                    Dim value As Object = sheet(r, c).Value
                    If value IsNot Nothing Then
                        Dim s As String = value.ToString()
                        Dim style As XLStyle = sheet(r, c).Style
                        If style IsNot Nothing AndAlso style.Format.Length > 0 Then
                            Dim f As IFormattable = TryCast(value, IFormattable)
                            If f IsNot Nothing Then
                                ' The cell's Excel format is converted and applied, so the
                                ' measured text matches what the sheet displays.
                                Dim pattern As String = XLStyle.FormatXLToDotNet(style.Format)
                                s = f.ToString(pattern, System.Globalization.CultureInfo.CurrentCulture)
                            End If
                        End If
                        Dim fnt As Font = book.DefaultFont
                        If style IsNot Nothing AndAlso style.Font IsNot Nothing Then
                            fnt = style.Font
                        End If
                        ' Two extra characters add padding to the measured width.
                        Dim sz As Size = Size.Ceiling(g.MeasureString(s & "XX", fnt))
                        If sz.Width > maxWidth Then
                            maxWidth = sz.Width
                        End If
                    End If
                    ' A column with no non-null values keeps maxWidth at -1 and keeps its width.
                    ' Otherwise the pixel width is converted to twips.
                    If maxWidth > -1 Then
                        sheet.Columns(c).Width = C1XLBook.PixelsToTwips(maxWidth)
                    End If
                Next
            Next
        End Using
    End Sub

#End Region

#Region "ZOOM"

    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            ' With pcnt 1.5 and a BGA_Zoom_rowHeight of 20, the row height becomes 30.
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            For k As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' BGA_Zoom_colWidths needs an entry for each display column of split 0.
                C1TrueDBGrid1.Splits(0).DisplayColumns(k).Width = CSng(BGA_Zoom_colWidths(k)) * pcnt
            Next
        Catch ex As Exception
            ' On any failure, the message is copied to the clipboard and shown. Settings applied
            ' before the failure stay applied.
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
