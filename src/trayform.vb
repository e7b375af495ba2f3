''' <summary>
''' Invisible helper for the tray icon: when activated it shows the main window's menu at the
''' cursor, and it hides again when that menu closes.
''' </summary>
Public Class trayform
    Inherits Form

    Private WithEvents trayMenu As New ContextMenuStrip

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Location = Cursor.Position
        For Each item As ToolStripMenuItem In {Form1.SettingsToolStripMenuItem, Form1.AddChangeToolStripMenuItem,
                                               Form1.ToolStripMenuItemOnTop, Form1.ExitToolStripMenuItem, Form1.AboutToolStripMenuItem}
            Dim source As ToolStripMenuItem = item
            trayMenu.Items.Add(source.Text, Nothing, Sub() source.PerformClick())
        Next
    End Sub

    Private Sub trayform_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        trayMenu.Show(Cursor.Position)
    End Sub

    Private Sub trayMenu_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles trayMenu.Closed
        Hide()
    End Sub
End Class
