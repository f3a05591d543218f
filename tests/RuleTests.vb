Public Class RuleTests
    ''' <summary>
    ''' A stage clicked before the one it needs shows its message and sets no stage flag.
    ''' </summary>
    <Fact>
    Public Sub StagesOutOfOrderAreRefused()
        Run(Sub()
                Dim f = App.frmMain9, v = App.VOLET
                OpenPicture()
                Said.Clear()
                Click(v.Image2B)
                Click(v.Image3B)
                Assert.Equal({f.sMsgEtape1, f.sMsgEtape1}, Said)
                Assert.Equal({0, 0}, {f.iEtape2, f.iEtape3})
                MarkPoints(New Point(100, LineY), New Point(300, LineY))
                Click(v.Image4B)
                Assert.Equal(f.sMsgEtape2, Said.Last())
                Assert.Equal({0, 0}, {f.iEtape5, f.iRechelle})
                Click(v.Image3B)
                Click(v.Image5B)
                Assert.Equal(f.sMsgEtape3, Said.Last())
                Assert.Equal(0, f.iEtape6)
                Assert.False(App.EchelPhys2.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' Reference points 128 pixels apart valued -0.5 and 0.5 on each axis, so that the file holds
    ''' exact binary fractions: Str's " .5" and "-.5" get their leading zero, and the lowest x and y
    ''' are lowered by a tenth of their distance to the largest absolute value.
    ''' </summary>
    <Fact>
    Public Sub PointsFileWritesLeadingZerosAndKeepsATenthMargin()
        Dim result = Path.Combine(Path.GetTempPath(), "telsaza-format.txt")
        File.Delete(result)
        Run(Sub()
                Calibrate(New Point(100, 550), New Point(228, 550), New Point(50, LineY), New Point(50, LineY + 128))
                Finish("-0.5", "0.5", "0.5", "-0.5", result)
                Dim lines = File.ReadAllLines(result)
                Assert.Equal("-0.5 0.484375", lines(0))
                Assert.Equal("-0.1875 0.5", lines(1))
                Assert.Equal(" 1.0625 0.484375", lines(5))
                Dim f = App.frmMain9
                Assert.Equal(-0.5 - 0.1 * (4.1875 + 0.5), f.xMinim, 5)
                Assert.Equal(0.484375 - 0.1 * (0.5 - 0.484375), f.yMinim, 5)
            End Sub)
    End Sub

    ''' <summary>
    ''' Each frame handle dragged past the picture's edge or past the opposite line is put back on
    ''' release: the right line 10 pixels inside the picture, the left one 20, the top one 15, and a
    ''' bottom line dragged above the top one 15 below it.
    ''' </summary>
    <Fact>
    Public Sub FrameHandlesAreClampedOnRelease()
        Run(Sub()
                Dim f = App.frmMain9
                Dim drag = Sub(handle As Control, dx As Integer, dy As Integer)
                               Press(handle, 15, 15)
                               MoveTo(handle, 15 + dx, 15 + dy)
                               Release(handle, 15 + dx, 15 + dy)
                           End Sub
                drag(f.RE, 200, 0)
                Assert.Equal(f.PicMain.Left + f.PicMain.Width - 10, f.LE.Left)
                Assert.Equal(f.LE.Left - 5, f.RE.Left)
                drag(f.RW, -400, 0)
                Assert.Equal(f.PicMain.Left + 20, f.LW.Left)
                Assert.Equal(f.LW.Left, f.LN.Left)
                drag(f.RN, 0, -200)
                Assert.Equal(f.PicMain.Top + 15, f.LN.Top)
                Assert.Equal(f.LS.Top - f.LN.Top, f.LE.Height)
                drag(f.RS, 0, -700)
                Assert.Equal(f.LN.Top + 15, f.LS.Top)
                Assert.Equal(15, f.LW.Height)
            End Sub)
    End Sub
End Class
