''' <summary>
''' Shows a progress bar that grows by one step on each tick of its timer, once StartTimer turns
''' that timer on.
''' </summary>
Public Class frmProgressBar
    Private Sub frmProgressBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub ProgressBarTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBarTimer.Tick
        ' Increment never goes past Maximum, so the bar stays full on later ticks while the timer
        ' keeps running.
        ProgressBar1.Increment(1)

        If ProgressBar1.Value = ProgressBar1.Maximum Then
        End If
    End Sub
    Public Sub StartTimer()
        ProgressBarTimer.Enabled = True
        ProgressBarTimer.Start()

    End Sub

End Class
