Imports System.Management

''' <summary>
''' Form that fills a tree with WMI class instances and shows the properties of the selected
''' instance in a list view. The node paths built in Button1_Click are split again in
''' trvDevices_AfterSelect to find the instance.
''' </summary>
Public Class TORMEDOR_SystemINFO

    '#################################################################################
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim moServer As ManagementObjectSearcher = Nothing
        Dim moObject As Management.ManagementObject = Nothing
        Dim tnCategory As TreeNode = Nothing
        Dim tnItem As TreeNode = Nothing
        Dim i As Integer = 0

        Try

            'Start by DeviceCategory Node
            trvDevices.BeginUpdate()
            ' Both controls stop repainting until the matching EndUpdate calls in Finally, which
            ' run even after an error or Exit Sub.
            lsvProperties.BeginUpdate()

            'Change and Initialze application status
            Cursor = Cursors.WaitCursor
            ' Disabling both group boxes blocks a second click while the queries run; Finally
            ' enables them again.
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False

            trvDevices.Nodes.Clear()

            ' Each Win32_ComputerSystem instance adds a root node, and tnCategory keeps the last
            ' one. If the query returns no instance, tnCategory stays Nothing, so the first
            ' Nodes.Add below throws and the outer Catch reports it.
            moServer = New ManagementObjectSearcher("Select * From Win32_ComputerSystem")
            For Each moObject In moServer.Get()
                'Add Root Category Item
                tnCategory = trvDevices.Nodes.Add(moObject("Caption").ToString)
            Next

            'Initialze Toolbar Progress
            pBar.Value = 0
            pBar.Maximum = My.Settings.TORMEDOR_SystemDevices.Length
            pBar.Visible = True

            For i = 0 To My.Settings.TORMEDOR_SystemDevices.Length - 1

                pBar.Value += 1
                ' A ManagementException for one class is swallowed so the loop goes on to the next
                ' one. The subcategory node already added stays in the tree, possibly empty.
                Try
                    'Add SubCategory items
                    tnItem = tnCategory.Nodes.Add(My.Settings.TORMEDOR_SystemDevices(i).Replace("Win32_", ""))
                    moServer = New ManagementObjectSearcher("Select * from " & My.Settings.TORMEDOR_SystemDevices(i))
                    For Each moObject In moServer.Get()
                        ' Instances without a Caption get no node, because AfterSelect can find an
                        ' instance again only by matching its Caption.
                        If moObject("Caption") IsNot Nothing Then
                            tnItem.Nodes.Add(moObject("Caption").ToString)
                        End If
                    Next

                Catch ex As Management.ManagementException
                End Try

            Next

            ' Only reached when the loop finishes; after an error the bar stays visible.
            pBar.Visible = False
        Catch myerror As Exception

            '_______________________________________
            ' RIPORTA ALL'INTERNO DI MSGBOX TUTTI I DATI RELATIVI ALL'ERRORE VERIFICATOSI
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built without arguments describes the current method, so sf.Name is the
            ' name of this handler.
            Dim st1 As New StackFrame
            Dim sf As System.Reflection.MethodBase = st1.GetMethod
            Dim messaggiodalguasto As String = myerror.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(messaggiodalguasto)
            MsgBox(messaggiodalguasto, MsgBoxStyle.Critical, "DalroZo error information ...")
            ' The same message goes to the clipboard, a message box and RegistrazioneEVENTO.
            RegistrazioneEVENTO("Error: " & messaggiodalguasto)
            '_______________________________________
            Exit Sub

        Finally
            'Restore application status
            trvDevices.EndUpdate()
            lsvProperties.EndUpdate()
            Cursor = Cursors.Default
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
        End Try

    End Sub

    '#################################################################################
    Private Sub trvDevices_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvDevices.AfterSelect
        Dim moServer As ManagementObjectSearcher
        Dim moObject As Management.ManagementObject
        Dim moProperty As PropertyData
        Dim lviItem As ListViewItem
        Dim devices_subitem() As String

        Try
            lsvProperties.BeginUpdate()

            'Update properties if selected item is device index
            devices_subitem = e.Node.FullPath.Split("\"c)
            ' FullPath uses the default "\" separator, so a leaf gives three parts:
            ' root\class\caption. For example, "PC1\DiskDrive\Disk 0" queries Win32_DiskDrive and
            ' matches Caption "Disk 0". A caption that itself contains "\" splits into more parts
            ' and is never listed.
            If devices_subitem.Length = 3 Then
                'Clear previos list
                lsvProperties.Items.Clear()
                'Retrive WMI object
                moServer = New ManagementObjectSearcher("Select * From Win32_" & devices_subitem(1))
                ' Every instance whose Caption equals the node text is listed, so instances with
                ' duplicate captions add their properties one after another.
                For Each moObject In moServer.Get()
                    'Determine correct object
                    If moObject("Caption") IsNot Nothing AndAlso moObject("Caption").ToString = devices_subitem(2) Then
                        'List properties
                        For Each moProperty In moObject.Properties
                            lviItem = lsvProperties.Items.Add(moProperty.Name.ToString)
                            ' Null values get an empty Value cell, so each row still has two
                            ' columns.
                            If Not IsNothing(moProperty.Value) Then
                                lviItem.SubItems.Add(moProperty.Value.ToString)
                            Else
                                lviItem.SubItems.Add("")
                            End If
                        Next
                    End If
                Next
            End If

        Catch myerror As Exception

            '_______________________________________
            ' RIPORTA ALL'INTERNO DI MSGBOX TUTTI I DATI RELATIVI ALL'ERRORE VERIFICATOSI
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st1 As New StackFrame
            Dim sf As System.Reflection.MethodBase = st1.GetMethod
            Dim messaggiodalguasto As String = myerror.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(messaggiodalguasto)
            MsgBox(messaggiodalguasto, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & messaggiodalguasto)
            '_______________________________________
            Exit Sub

        Finally
            lsvProperties.EndUpdate()
        End Try

    End Sub

    '#################################################################################
    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' On each form resize, columns are sized to fit their header text.
            lsvProperties.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        Catch myerror As Exception

            '_______________________________________
            ' RIPORTA ALL'INTERNO DI MSGBOX TUTTI I DATI RELATIVI ALL'ERRORE VERIFICATOSI
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st1 As New StackFrame
            Dim sf As System.Reflection.MethodBase = st1.GetMethod
            Dim messaggiodalguasto As String = myerror.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(messaggiodalguasto)
            MsgBox(messaggiodalguasto, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & messaggiodalguasto)
            '_______________________________________
            Exit Sub

        End Try

    End Sub

    '#################################################################################
    Private Sub TORMEDOR_SystemINFO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim wSplit As Integer = 0

        Try
            'Initialize column headers
            wSplit = CInt(lsvProperties.Width / 2)
            lsvProperties.Columns.Add("Property", wSplit)
            lsvProperties.Columns.Add("Value", wSplit)
            lsvProperties.View = View.Details
            lsvProperties.GridLines = True
            ' The clipboard is emptied at load, before any error handler writes a message to it.
            Clipboard.Clear()

        Catch myerror As Exception

            '_______________________________________
            ' RIPORTA ALL'INTERNO DI MSGBOX TUTTI I DATI RELATIVI ALL'ERRORE VERIFICATOSI
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st1 As New StackFrame
            Dim sf As System.Reflection.MethodBase = st1.GetMethod
            Dim messaggiodalguasto As String = myerror.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(messaggiodalguasto)
            MsgBox(messaggiodalguasto, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & messaggiodalguasto)
            '_______________________________________
            Exit Sub

        End Try

    End Sub

End Class
