' Declares the designer-managed part of a Windows Forms form. It holds menu items, an Excel book
' component, a grid dropdown, two parallel sets of OleDb connection, adapter, dataset and
' command-builder fields, two query strings and a group of zoom fields. The WithEvents controls
' are Nothing until the constructor's InitializeComponent call assigns them. Dispose frees the
' components container first and then always hands off to the base form.
Imports System.Data.OleDb
Imports C1.C1Excel
Imports System.Collections
Imports System.Management
Imports System.Security.Principal
Imports C1.Win.C1TrueDBGrid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Nine zoom menu items from 50 to 200; because they are WithEvents, any Handles clause on them
    ''' is attached when the field is assigned.
    ''' </summary>
    Friend WithEvents Zoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartUP_Label As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportDataForWEBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertPlantUnitReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportDataFromWEBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MYSQLTextFormatOutputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintWEBDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReplaceDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertCableListNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertSystemsDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertMacroAreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportSOLVANEXExcelDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SOLVANEXFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertPlantUnitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertPlantUnitsNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertFloorLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceSpecificCHARcurrcolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReplaceSpecificCHARcurrcolToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertDataFromSystemDBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WithEvents lets handlers for the Excel book and the dropdown be wired with Handles clauses;
    ''' both stay Nothing until assigned.
    ''' </summary>
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents C1TrueDBDropdown1 As C1.Win.C1TrueDBGrid.C1TrueDBDropdown

    ' Dichiarazione della proprietà Dataadapter: OleDbDataAdapter
    Private BGA_connection As OleDbConnection
    ''' <summary>
    ''' These four fields start as Nothing, so the connection, adapter and dataset must be created
    ''' before use. An OleDbCommandBuilder only generates update commands for a single-table select
    ''' that returns a key column.
    ''' </summary>
    Private BGA_dataadapter As OleDbDataAdapter
    Private BGA_dataset As DataSet
    Private BGA_builder As OleDbCommandBuilder

    ''' <summary>
    ''' This second set mirrors the first with its own connection, so its dataset and builder stay
    ''' separate from the first adapter's.
    ''' </summary>
    Private BGA_connection_db2 As OleDbConnection
    Private BGA_dataadapter_db2 As OleDbDataAdapter
    Private BGA_dataset_db2 As DataSet
    Private BGA_builder_db2 As OleDbCommandBuilder

    ''' <summary>
    ''' Both start as Nothing; VB's &amp; and = treat a Nothing string as empty, but calling a
    ''' String method on it throws.
    ''' </summary>
    Private QRY_LAST_Query_WorkProgress As String = Nothing
    Private QRY_STRING_Order_WorkProgress As String = Nothing

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''' GRID CONTROL '''''''''''''''''''''
    Private BGA_Zoom_rowHeight As Integer
    ''' <summary>
    ''' The Integer and Single fields default to 0 until assigned.
    ''' </summary>
    Private BGA_Zoom_recSelWidth As Integer
    Private BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' Only this zoom field is created at construction; ArrayList stores items as Object, so a
    ''' width read back needs a conversion.
    ''' </summary>
    Private BGA_Zoom_colWidths As New ArrayList()

    ''' <summary>
    ''' Code that touches controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' The container is released only on an explicit Dispose, when disposing is True, and
            ' only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last so the form releases its own resources after this class's
            ' components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
