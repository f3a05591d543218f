Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensThePanesAndTheNotice()
        Run(Sub()
                Assert.Same(App.ABB, App.VOLET.MdiParent)
                Assert.Same(App.ABB, App.frmMain9.MdiParent)
                Assert.True(App.VOLET.Visible And App.frmMain9.Visible And App.Message1.Visible)
                Assert.Equal(166, App.VOLET.Width)
                Assert.Equal(613, App.VOLET.Height)
            End Sub)
    End Sub
End Class
