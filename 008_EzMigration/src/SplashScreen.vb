Public Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load


        'Set the application splash screen to this form.
        ApplicationSplashScreen = Me

        'Start the Progress Bar's timer.
        Me.TimerProgress.Start()

    End Sub

    ''' <summary>
    ''' Adds 10 per tick until Value reaches Maximum; a 0 to 100 range fills in ten ticks, about one
    ''' second at the default 100 ms interval.
    ''' </summary>
    Private Sub TimerProgress_Tick(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles TimerProgress.Tick

        'Increment the Progress Bar figure.
        If Not (Me.pbProgress.Value = Me.pbProgress.Maximum) Then

            'Increment the Progress Bar.
            Me.pbProgress.IncrementValue(10)

        End If

    End Sub

End Class
