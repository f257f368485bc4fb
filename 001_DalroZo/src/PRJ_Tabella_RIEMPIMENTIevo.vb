' A Windows Form built by the designer, holding its toolbar and ribbon controls, two independent
' sets of OleDb connection, adapter, dataset and command builder, and fields that keep zoom
' settings for the form's lifetime. The constructor builds the controls, and Dispose releases the
' component container before the base form.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its resources even if disposing the
        ' container throws.
        Try
            ' When disposing is False, only unmanaged cleanup is allowed, so the container is left
            ' alone; it can also be Nothing if no component was ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RibbonButton8 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonToggleButton1 As C1.Win.C1Ribbon.RibbonToggleButton
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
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
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitWithoutSavingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAndExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ASCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReverseListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ' Stores the connection to the database.
    Private TORMEDOR_connection As OleDbConnection
    ''' <summary>
    ''' The command builder derives insert, update and delete commands for the adapter from its
    ''' select command, so these three objects are used together.
    ''' </summary>
    Private TORMEDOR_dataadapter As OleDbDataAdapter
    Private TORMEDOR_dataset As DataSet
    Private TORMEDOR_builder As OleDbCommandBuilder

    'DB2
    ' Stores the connection to the database.
    Private TORMEDOR_connection_db2 As OleDbConnection
    ''' <summary>
    ''' This second set shares no objects with the first, so changes in one dataset are never
    ''' written through the other connection.
    ''' </summary>
    Private TORMEDOR_dataadapter_db2 As OleDbDataAdapter
    Private TORMEDOR_dataset_db2 As DataSet
    Private TORMEDOR_builder_db2 As OleDbCommandBuilder

    ''' <summary>
    ''' Starts as Nothing, so any code reading it must handle the unset case.
    ''' </summary>
    Dim QRY_STRING_Order As String = Nothing
    Dim TORMEDOR_Zoom_rowHeight As Integer
    Dim TORMEDOR_Zoom_recSelWidth As Integer
    Dim TORMEDOR_Zoom_fontSize As Single
    ''' <summary>
    ''' Created empty with the form and untyped, so each read needs a conversion.
    ''' </summary>
    Dim TORMEDOR_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
