Class AboutWindow
    Friend WithEvents Timer1 As System.Windows.Threading.DispatcherTimer

    Private Sub AboutWindow_Loaded(ByVal sender As Object, ByVal e As EventArgs)
        lblYear.Content += CStr(Now.Year)
        Timer1 = New System.Windows.Threading.DispatcherTimer
        Timer1.Interval = TimeSpan.FromSeconds(20)
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Timer1 is declared WithEvents, so this handler follows whichever timer Timer1 currently
    ''' holds, including the one that AboutWindow_Loaded creates; its first tick closes the window.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub ClickPanel(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            System.Diagnostics.Process.Start(siteURL)
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
End Class
