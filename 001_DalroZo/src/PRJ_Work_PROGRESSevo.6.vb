Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the 70% entry. Each handler passes its percentage divided by 100 to BGA_Zoom, so 70%
    ''' becomes 0.7.
    ''' </summary>
    Private Sub Zoom70_Click(sender As System.Object, e As System.EventArgs) Handles Zoom70.Click
        ' The Try covers the tick updates as well as BGA_Zoom, so an exception from either one
        ' ends in the same cursor reset, clipboard copy and message box.
        Try
            ' Every one of the nine entries is set explicitly, with only Zoom70 True, so the menu
            ' shows a single tick no matter which entry was ticked before; a new zoom entry would
            ' need a line in each handler.
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = True
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            ' The ticks change before the rescale, so if BGA_Zoom throws, the newly chosen entry
            ' stays ticked while the display may still show the previous scale.
            BGA_Zoom(0.7)
        Catch ex As Exception
            ' Puts the cursor back to the default so that a cursor changed before the failure does
            ' not stay on the window.
            Me.Cursor = Cursors.Default
            ' Clearing first removes whatever the clipboard held in any format, so afterwards it
            ' holds only the error text for the user to paste.
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            ' The dialog comes after the copy, so the text is already on the clipboard while the
            ' modal box waits to be dismissed.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as Zoom70_Click: 80% passes 0.8 to BGA_Zoom after ticking only Zoom80.
    ''' </summary>
    Private Sub Zoom80_Click(sender As System.Object, e As System.EventArgs) Handles Zoom80.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = True
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            BGA_Zoom(0.8)
        Catch ex As Exception
            ' The cursor reset runs first, so the default cursor is back before the modal message
            ' box appears.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 90% passes 0.9, just under the 100% scale of 1.
    ''' </summary>
    Private Sub Zoom90_Click(sender As System.Object, e As System.EventArgs) Handles Zoom90.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = True
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            BGA_Zoom(0.9)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' 120% passes 1.2, the smallest listed step above the 100% scale.
    ''' </summary>
    Private Sub Zoom120_Click(sender As System.Object, e As System.EventArgs) Handles Zoom120.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = True
            Zoom150.Checked = False
            Zoom200.Checked = False
            BGA_Zoom(1.2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks only Zoom150, then rescales; failures follow the same catch path as the other
    ''' handlers.
    ''' </summary>
    Private Sub Zoom150_Click(sender As System.Object, e As System.EventArgs) Handles Zoom150.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = True
            Zoom200.Checked = False
            ' 150% gives a scale of 1.5.
            BGA_Zoom(1.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The largest listed entry; like the others it sets every tick before calling BGA_Zoom.
    ''' </summary>
    Private Sub Zoom200_Click(sender As System.Object, e As System.EventArgs) Handles Zoom200.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = True
            ' 200% gives a scale of 2, twice the 100% size.
            BGA_Zoom(2)
        Catch ex As Exception
            ' Each handler repeats this recovery block, so a change to error handling must be made
            ' in all of them.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
