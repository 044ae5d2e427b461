''' <summary>
''' Launches the file whose path the constructor stores in Tag, as a 40-by-40 image button. Hovering
''' and leaving ask the hosting Form1 to show or clear that path, and the Remove menu item asks it
''' to delete this button, so these casts need the button to sit on a Form1.
''' </summary>
Public Class processBUtton
    Inherits Button

    Public Sub New(ByVal image As Bitmap, ByVal path As String)
        Me.Image = image
        Me.Tag = path
        Me.Size = New Size(40, 40)
        Me.ContextMenuStrip = New ContextMenuStrip()
        Me.ContextMenuStrip.Items.Add("Remove", Nothing, AddressOf RemoveToolStripMenuItem_Click)
    End Sub

    Private Sub processBUtton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Process.Start(Me.Tag)
    End Sub

    Private Sub processBUtton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        CType(Me.FindForm, Form1).ShowFileName(Me.Tag)
    End Sub

    Private Sub processBUtton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        CType(Me.FindForm, Form1).ClearFileName()
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(Me.FindForm, Form1).deletebutton(Me)
    End Sub
End Class
