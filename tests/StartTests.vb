Public Class StartTests
    ''' <summary>The start (run on the UI thread before any test): the splash, then the main window, whose Load hides the splash.</summary>
    <Fact>
    Public Sub StartShowsSplashThenMainWindow()
        Ui.Run(Sub() Assert.Equal(New String() {"splash", "main window", "splash hidden"}, Ui.StartSeen.ToArray()))
    End Sub
End Class
