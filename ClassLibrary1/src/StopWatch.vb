Public Class StopWatch

    ' Named in full: inside ClassLibrary1 a plain Stopwatch would mean this class.
    Private waktu As New System.Diagnostics.Stopwatch

    ''' <summary>
    ''' Runs every 100 ms while the stopwatch counts, and shows the elapsed time.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        tampilkan()
    End Sub

    ''' <summary>
    ''' Starts the stopwatch, or stops it and keeps the time; starting again goes on from it.
    ''' </summary>
    Private Sub btnMulai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMulai.Click
        If waktu.IsRunning Then
            waktu.Stop()
            btnMulai.Text = "Start"
        Else
            waktu.Start()
            btnMulai.Text = "Stop"
        End If
        Timer1.Enabled = waktu.IsRunning
        tampilkan()
    End Sub

    ''' <summary>
    ''' Stops the stopwatch and sets it back to zero.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        waktu.Reset()
        Timer1.Enabled = False
        btnMulai.Text = "Start"
        tampilkan()
    End Sub

    Private Sub tampilkan()
        lblWaktu.Text = waktu.Elapsed.ToString("hh\:mm\:ss\.f")
    End Sub

End Class
