''' <summary>
''' A quick-launch bar: the user picks files, and each one becomes a processBUtton in
''' FlowLayoutPanel1, showing the file's associated icon. The list of buttons is kept in the text
''' file baseDir\Pwnbar\btns. Load reads that file back in, one entry per line, and FormClosing
''' rewrites it from each button's Tag. The tray icon and its menu show or hide the window, and
''' Timer1 keeps the menu text and tray tooltip in step with whether the form is visible.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Root folder for stored data; the button list lives in its Pwnbar subfolder.
    ''' </summary>
    Dim baseDir As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Drametra"
    ''' <summary>
    ''' The save at close walks the panel's controls, so a button removed here is also gone from the
    ''' btns file next run.
    ''' </summary>
    Public Sub deletebutton(ByVal procbutton As processBUtton)
        FlowLayoutPanel1.Controls.Remove(procbutton)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The caption doubles as the pin state, so these literals must match the ones set below or
        ' neither branch runs.
        If Button2.Text = "Pin Down" Then
            Me.TopMost = True
            Button2.Text = "Unpin"
        ElseIf Button2.Text = "Unpin" Then
            Me.TopMost = False
            Button2.Text = "Pin Down"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FilePickerDLG As New OpenFileDialog

        With FilePickerDLG
            .Title = "Choose a file to link your button to."
            .Filter = "All Files|*.*"
            .Multiselect = False
        End With

        If FilePickerDLG.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The icon comes from the file's shell association, and the chosen path is passed to
            ' the new button.
            Dim ic As Icon = System.Drawing.Icon.ExtractAssociatedIcon(FilePickerDLG.FileName)
            Dim pb As New processBUtton(ic.ToBitmap, FilePickerDLG.FileName)
            FlowLayoutPanel1.Controls.Add(pb)
        End If
    End Sub

    Public Sub ShowFileName(ByVal file As String)
        ' Keeps only the name part, e.g. "C:\Tools\app.exe" gives "app.exe".
        TextExtra = System.IO.Path.GetFileName(file)
    End Sub

    Public Sub ClearFileName()
        TextExtra = ""
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HideshowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideshowToolStripMenuItem.Click
        ' Timer1 keeps this caption matched to visibility, so "Hide" means the form is shown now.
        If HideshowToolStripMenuItem.Text = "Hide" Then
            Me.Hide()
        Else
            Me.Show()
        End If
    End Sub

    ''' <summary>
    ''' Polling is what updates the menu and tooltip, since the Hide and Show calls elsewhere do not
    ''' touch them.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        If Me.Visible = True Then
            HideshowToolStripMenuItem.Text = "Hide"
            NotifyIcon1.Text = "Pwnbar - Shown"
        Else
            HideshowToolStripMenuItem.Text = "Show"
            NotifyIcon1.Text = "Pwnbar - Hidden"
        End If
    End Sub
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        If Me.Visible = True Then
            Me.Hide()
        Else
            Me.Show()
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono raises Load again when a change of ShowInTaskbar recreates the window: the bar is read once.
        RemoveHandler Me.Load, AddressOf Form1_Load
        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Drametra") = False Then
            My.Computer.FileSystem.CreateDirectory(baseDir)
        End If

        If My.Computer.FileSystem.FileExists(baseDir & "\Pwnbar") = False Then
            My.Computer.FileSystem.CreateDirectory(baseDir & "\Pwnbar")
        End If

        ' An empty btns file is made on first run so LoadFile below has a file to open.
        If My.Computer.FileSystem.FileExists(baseDir & "\Pwnbar\btns") = False Then
            Dim sw As System.IO.StreamWriter = System.IO.File.CreateText(baseDir & "\Pwnbar\btns")
            sw.Close()
        End If

        ' The RichTextBox only splits the file into lines, so each vbLf written at close ends one
        ' entry.
        Dim reader As New RichTextBox()

        reader.LoadFile(baseDir & "\Pwnbar\btns", RichTextBoxStreamType.PlainText)

        For Each line As String In reader.Lines
            ' Blank lines are skipped, such as the empty one after the final vbLf.
            If Not line = "" Then
                ' A path that fails, e.g. a file deleted since last run, shows a message and the
                ' rest still load.
                Try
                    Dim ic As Icon = System.Drawing.Icon.ExtractAssociatedIcon(line)
                    Dim pb As New processBUtton(ic.ToBitmap, line)
                    FlowLayoutPanel1.Controls.Add(pb)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error: " & ex.Message, "Unexpected Error")
                End Try
            End If
        Next

        ToolStripMenuItem1.Checked = My.Settings.showintaskbar
        ' Under Mono a change of ShowInTaskbar inside Load leaves a dead window, so it is made after Load.
        Me.BeginInvoke(New MethodInvoker(Sub() Me.ShowInTaskbar = My.Settings.showintaskbar))
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Truncates the file first, then appends each Tag plus vbLf in panel order, so the next
        ' Load restores the same order.
        My.Computer.FileSystem.WriteAllText(baseDir & "\Pwnbar\btns", "", False)

        For Each item As processBUtton In FlowLayoutPanel1.Controls
            My.Computer.FileSystem.WriteAllText(baseDir & "\Pwnbar\btns", item.Tag & vbLf, True)
        Next
    End Sub

    Private Sub FlowLayoutPanel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FlowLayoutPanel1.Scroll
        FlowLayoutPanel1.Refresh()
    End Sub

    Private Sub BringToFrontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem.Click
        Me.BringToFront()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Checked is read after the click, stored, applied at once and saved so the next Load
        ' starts the same way.
        My.Settings.showintaskbar = ToolStripMenuItem1.Checked
        Me.ShowInTaskbar = My.Settings.showintaskbar
        My.Settings.Save()
    End Sub
End Class
