''' <summary>
''' Form that repaints itself immediately when loaded, by calling Refresh.
''' </summary>
Public Class FRM_progress
    Private Sub FRM_progress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()
    End Sub
End Class
