' Part of a Windows Forms form class: it declares flag, counter and list fields with starting
' values, a constructor that calls InitializeComponent, and a Dispose override that releases the
' components container before the base form disposes itself.
Imports BGA_Cry
Imports CalraRio
Imports BGA_Rep
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridViewCell
Imports C1.Win.C1FlexGrid
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

#Region "Member e Variabili"

    Private Active_Interconnection As Boolean = False
    Private Cable_Number As Integer = 0
    Private New_Cable_Number As Integer = 0
    Private Cable_Modified As Boolean = False
    Private New_Cable_Save As Boolean = False

    Private Codice_Cavo_in_Aggiornamento As Boolean = False

    Private BGA_Zoom_colWidths As New ArrayList

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit dispose and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form

End Class
