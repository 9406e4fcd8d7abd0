''' <summary>
''' How the main window is used. The check box holds the show_help user setting: 1 opens this
''' window at startup, 0 does not.
''' </summary>
Public Class FRM_help
    Private Sub FRM_help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CHK_show_help.Checked = (My.Settings.show_help = 1)
    End Sub

    Private Sub FRM_help_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing only hides the window, so the version text that the main window gave it is
        ' still there when the help button shows it again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

    Private Sub CHK_show_help_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_show_help.CheckedChanged
        ' The application saves the setting on exit.
        My.Settings.show_help = IIf(CHK_show_help.Checked, 1, 0)
    End Sub
End Class
