Public Class StageTests
    <Fact>
    Public Sub OpeningAPictureShowsIt()
        Run(Sub()
                OpenPicture()
                Dim f = App.frmMain9
                Console.WriteLine("said=" & String.Join("|", Said) & " file=" & f.sFileName)
                Assert.Same(f.Bm2, f.PicMain.BackgroundImage)
                Assert.Equal(Picture(), f.sFileName)
                Assert.Equal(Color.FromArgb(0, 0, 0).ToArgb(), f.Bm2.GetPixel(50, LineY).ToArgb())
                Assert.Equal(f.sHelp10, App.ABB.Lguid.Text)
                Console.WriteLine(String.Join("|", Said))
            End Sub)
    End Sub
End Class
