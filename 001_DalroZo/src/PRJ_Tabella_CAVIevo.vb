' Declares the designer-created controls of a Windows Forms window and the private state shared by
' its partial parts. The controls are a binding navigator with extra tool-strip buttons and
' drop-down menu items, plus ComponentOne command, ribbon status-bar and True DBGrid controls. The
' state is two independent OleDb connection, adapter, dataset and builder sets, the text of a
' query and of an ordering clause, and a saved set of zoom sizing values. No method is declared
' here, and every field starts as Nothing or zero until something assigns it.
Imports C1.C1Excel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The navigator fields are declared WithEvents, so Handles clauses in any part of the class
    ''' bind to whatever instance the field holds at the time. Assigning a new instance to one of
    ''' these fields detaches those handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Being Friend, these tool-strip items and every other control here can be reached by any code
    ''' in the same assembly, not only by this form.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The ComponentOne command holder and command, the ribbon status-bar items and the grid follow
    ''' the same WithEvents and Friend rules as the Windows Forms controls above.
    ''' </summary>
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents c1Command1 As C1.Win.C1Command.C1Command
    Friend WithEvents C1StatusBar1 As C1.Win.C1Ribbon.C1StatusBar
    Friend WithEvents RibbonComboBox1 As C1.Win.C1Ribbon.RibbonComboBox
    Friend WithEvents RibbonButton1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton2 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton3 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton4 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonLabel1 As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents RibbonLabel2 As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents RibbonToggleButton1 As C1.Win.C1Ribbon.RibbonToggleButton
    Friend WithEvents RibbonButton5 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton6 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton7 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonComboBox3 As C1.Win.C1Ribbon.RibbonComboBox
    Friend WithEvents RibbonButton17 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton18 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents QRCodeAlwaysActiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReplaceDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceSelectedCHARToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchWithCTRLFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Dichiarazione Variabili"
    ''' <summary>
    ''' These fields start as Nothing and must be created before use. The adapter's Fill opens a
    ''' closed connection itself and closes it again afterward, so the connection need not be opened
    ''' by hand for a fill.
    ''' </summary>
    Private TORMEDOR_connection As OleDb.OleDbConnection
    Private TORMEDOR_dataadapter As OleDb.OleDbDataAdapter
    Private TORMEDOR_dataset As DataSet
    ''' <summary>
    ''' The command builder derives the INSERT, UPDATE and DELETE commands for TORMEDOR_dataadapter
    ''' from the adapter's select command, so updates and deletes need that select to return a
    ''' primary key or unique column.
    ''' </summary>
    Private TORMEDOR_builder As OleDb.OleDbCommandBuilder
    ''' <summary>
    ''' A parallel data-access set with its own connection, so it can point at a different data
    ''' source from the first set without affecting it.
    ''' </summary>
    Private TORMEDOR_connection_db2 As OleDb.OleDbConnection
    Private TORMEDOR_dataadapter_db2 As OleDb.OleDbDataAdapter
    Private TORMEDOR_dataset_db2 As DataSet
    ''' <summary>
    ''' This builder serves only TORMEDOR_dataadapter_db2; each connection, adapter, dataset and
    ''' builder set is separate, and changes in one dataset are never written through the other
    ''' set's adapter.
    ''' </summary>
    Private TORMEDOR_builder_db2 As OleDb.OleDbCommandBuilder


    ''' <summary>
    ''' Both strings start as Nothing. VB's &amp; operator treats Nothing as an empty string, so
    ''' concatenating them before assignment gives no error, but calling a String method on them
    ''' would throw.
    ''' </summary>
    Private QRY_LAST_Query_TabellaCavi As String
    Private QRY_STRING_Order_TabellaCavi As String

    '==========================================
    ' 1) Cavi - Gestione Distinte 
    '==========================================
    Private Cable_Name As String

    ''' <summary>
    ''' Font sizes in .NET are Single, so this value can go to a Font constructor without
    ''' conversion. The two Integer fields start at zero until assigned.
    ''' </summary>
    Private TORMEDOR_Zoom_rowHeight As Integer
    Private TORMEDOR_Zoom_recSelWidth As Integer
    Private TORMEDOR_Zoom_fontSize As Single
    ''' <summary>
    ''' ArrayList stores its elements as Object, so each width must be converted back to a number
    ''' when read. If widths are matched to columns by index, the list has to be rebuilt whenever
    ''' columns are added, removed or reordered.
    ''' </summary>
    Private TORMEDOR_Zoom_colWidths As ArrayList

#End Region

End Class
