Public Class StartTests
    <Fact>
    Public Sub StartShowsSplashThenMainWindow()
        Ui.Run(Sub()
                   Dim forms = ThreeDMoveAnalysis.My.MyProject.Forms
                   forms.frmOpenWindow.Show()
                   Assert.True(Ui.PumpUntil(Function() forms.frm01NEW.Visible), "frm01NEW never shown")
                   ' frm01NEW's Load hides the splash.
                   Assert.True(Ui.PumpUntil(Function() Not forms.frmOpenWindow.Visible), "splash still shown")
               End Sub)
    End Sub
End Class
