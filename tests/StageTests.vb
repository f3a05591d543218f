''' <summary>
''' Drives the digitizing workflow stage by stage, each test inside Run so that it begins from a
''' freshly loaded program. Each test clicks VOLET's stage buttons, presses and drags on frmMain9's
''' picture, and reads frmMain9's private point arrays through Field. File dialogs are answered from
''' FileNames, which must be filled before the command that opens them, and message boxes are
''' recorded in Said. Stage IV calibrates with the Axes points. PhysicalX and PhysicalY recompute
''' the same linear mapping, so both the written points file and the mouse readout can be checked
''' against it.
''' </summary>
Public Class StageTests
    ''' <summary>
    ''' The reference points of stage IV: x = 0 at pixel 100 and 60 at pixel 700 on OX, y = 0 at
    ''' pixel 500 and 40 at pixel 100 on OY.
    ''' </summary>
    Private ReadOnly Axes As Point() = {New Point(100, 550), New Point(700, 550), New Point(50, 500), New Point(50, 100)}

    ''' <summary>
    ''' Maps a pixel column through the OX calibration: 60 units over the 600 pixels from 100 to
    ''' 700, so pixel 400 gives (400 - 100) * 60 / 600 = 30.
    ''' </summary>
    Private Shared Function PhysicalX(ByVal px As Double) As Double
        Return (px - 100) * 60 / 600
    End Function

    ''' <summary>
    ''' The divisor is negative because y grows upward while pixel rows grow downward; pixel 300
    ''' gives (300 - 500) * 40 / -400 = 20.
    ''' </summary>
    Private Shared Function PhysicalY(ByVal py As Double) As Double
        Return (py - 500) * 40 / (100 - 500)
    End Function

    ''' <summary>
    ''' Deletes any leftover file first, so a test reads only what its own run writes; File.Delete
    ''' does nothing when the file is absent.
    ''' </summary>
    Private Shared Function NewFile(ByVal name As String) As String
        Dim p = Path.Combine(Path.GetTempPath(), name)
        File.Delete(p)
        Return p
    End Function

    <Fact>
    Public Sub OpeningAPictureShowsIt()
        Run(Sub()
                Dim f = App.frmMain9
                ' The menu item and the toolbar button go through the same checks, and the state
                ' is reset on each pass so that each command's effect is seen on its own.
                For Each command As ToolStripItem In {App.ABB.OuvriruneimageToolStripMenuItem, App.ABB.ToolStripButton1}
                    f.sFileName = ""
                    App.ABB.Lguid.Text = ""
                    Said.Clear()
                    FileNames.Enqueue(Picture())
                    command.PerformClick()
                    Assert.Same(f.Bm2, f.PicMain.BackgroundImage)
                    Assert.Equal(Color.Black.ToArgb(), f.Bm2.GetPixel(50, LineY).ToArgb())
                    Assert.Equal(Color.Red.ToArgb(), CType(App.VOLET.PicMain1.BackgroundImage, Bitmap).GetPixel(RedSpot.X, RedSpot.Y).ToArgb())
                    Assert.Equal(Picture(), f.sFileName)
                    Assert.Equal(f.sHelp10, App.ABB.Lguid.Text)
                    ' Said holds exactly one message, the clipboard notice shown while the picture
                    ' is opened.
                    Assert.Equal({"The Clipboard doesn't contain a bitmap!"}, Said)
                    ' A metafile is read through a TIFF copy named after it in the current folder,
                    ' which the next open replaces.
                    FileNames.Enqueue(Metafile())
                    command.PerformClick()
                    ' sFileName keeps only the bare name of the TIFF copy, with no folder.
                    Assert.Equal("telsaza-plan", f.sFileName)
                    ' A black pixel at (100, 50) and a non-black one at (10, 50) show that the
                    ' pane displays the metafile's drawing rather than the previous picture.
                    Assert.Equal(Color.Black.ToArgb(), CType(App.VOLET.PicMain1.BackgroundImage, Bitmap).GetPixel(100, 50).ToArgb())
                    Assert.NotEqual(Color.Black.ToArgb(), CType(App.VOLET.PicMain1.BackgroundImage, Bitmap).GetPixel(10, 50).ToArgb())
                Next
            End Sub)
        ' Runs after Run returns, removing the TIFF copy left in the current folder.
        File.Delete("telsaza-plan")
    End Sub

    <Fact>
    Public Sub StageOneStoresTheClickedPointsInOrder()
        Run(Sub()
                OpenPicture()
                ' Both the stage button and _LB_0 start stage one, and each must show sHelp4.
                For Each start In {App.VOLET.Image1B, App.VOLET._LB_0}
                    App.ABB.Lguid.Text = ""
                    Click(start)
                    Assert.Equal(App.frmMain9.sHelp4, App.ABB.Lguid.Text)
                Next
                MarkPoints(New Point(100, 310), New Point(250, 290), New Point(400, 305))
                ' Leaving the picture (x = -5) ends the marking. NumL is the index of the last
                ' point, so three points give 2.
                MoveTo(App.frmMain9.PicMain, -5, LineY)
                Assert.Equal(2, App.frmMain9.NumL)
                ' The arrays are longer than the points marked, so only the leading entries are
                ' compared.
                Assert.Equal({100, 250, 400}, CType(Field("xPt"), Integer()).Take(3))
                Assert.Equal({310, 290, 305}, CType(Field("yPt"), Integer()).Take(3))
                Assert.Equal(0, App.frmMain9.iLigne)
                Assert.Equal(App.frmMain9.sHelp12, App.ABB.Lguid.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' The second point is grabbed, moved three rows below the line and let go by a double-click,
    ''' which puts it back on the line.
    ''' </summary>
    <Fact>
    Public Sub StageTwoMovesAPointAndSnapsItToTheCurve()
        Run(Sub()
                OpenPicture()
                MarkPoints(New Point(100, LineY), New Point(300, LineY), New Point(500, LineY), New Point(700, LineY))
                Click(App.VOLET.Image2B)
                ' The press lands a couple of pixels off the stored point (300, LineY) and still
                ' grabs it. The double-click then keeps the new x, 320, and puts y back on LineY.
                Press(App.frmMain9.PicMain, 302, LineY + 1)
                MoveTo(App.frmMain9.PicMain, 320, LineY + 3)
                Release(App.frmMain9.PicMain, 320, LineY + 3)
                Raise(App.frmMain9.PicMain, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal({100, 320, 500, 700}, CType(Field("xPt"), Integer()).Take(4))
                Assert.Equal({LineY, LineY, LineY, LineY}, CType(Field("yPt"), Integer()).Take(4))
            End Sub)
    End Sub

    ''' <summary>
    ''' Points marked two rows below the line: the interpolated ones land on it, the marked ones
    ''' stay until the smoothing box is dragged over them. Points on the picture's top row are
    ''' interpolated all the same, though their probe reaches above the picture.
    ''' </summary>
    <Fact>
    Public Sub StageThreeInterpolatesOntoTheCurveAndTheBoxSnapsPoints()
        Run(Sub()
                OpenPicture()
                MarkPoints(New Point(100, LineY + 2), New Point(300, LineY + 2), New Point(500, LineY + 2), New Point(700, LineY + 2))
                Click(App.VOLET.Image3B)
                Dim f = App.frmMain9
                ' Four marked points make three segments, each cut into 5 parts, so the last index
                ' is 15. That gives 16 points 40 pixels apart from 100 to 700; indices 0, 5, 10
                ' and 15 are the marked points.
                Assert.Equal(3 * (4 + 1), f.nTpts)
                Dim x = CType(Field("xPt1"), Integer()), y = CType(Field("yPt1"), Integer())
                Assert.Equal(Enumerable.Range(0, 16).Select(Function(i) 100 + 40 * i), x.Take(16))
                Assert.Equal(Enumerable.Range(0, 16).Select(Function(i) If(i Mod 5 = 0, LineY + 2, LineY)), y.Take(16))
                ' The box from (290, 295) to (310, 310) holds only point 5 (x = 300), so only that
                ' point moves onto LineY; points 0 and 10 keep LineY + 2.
                Press(f.PicMain, 290, 295)
                MoveTo(f.PicMain, 310, 310)
                Release(f.PicMain, 310, 310)
                Assert.Equal({LineY + 2, LineY, LineY + 2}, {y(0), y(5), y(10)})
            End Sub)
        Run(Sub()
                OpenPicture()
                ' Row 1 sits on the picture's top edge, so the probe around each point reaches
                ' above the picture.
                MarkPoints(New Point(100, 1), New Point(300, 1), New Point(500, 1), New Point(700, 1))
                Click(App.VOLET.Image3B)
                Assert.Equal(3 * (4 + 1), App.frmMain9.nTpts)
                Assert.Equal(Enumerable.Range(0, 16).Select(Function(i) 100 + 40 * i), CType(Field("xPt1"), Integer()).Take(16))
            End Sub)
    End Sub

    <Fact>
    Public Sub StageFourTakesTwoPointsOnEachAxis()
        Run(Sub()
                Calibrate(Axes)
                Dim f = App.frmMain9
                Assert.Equal({100, 700, 500, 100}, {f.x1EchX1, f.x1EchX2, f.y1EchY1, f.y1EchY2})
                ' The coordinate not used for scaling is the one the click also set: the y of both
                ' OX points and the x of both OY points.
                Assert.Equal({550, 550, 50, 50}, {f.y1EchX1, f.y1EchX2, f.x1EchY1, f.x1EchY2})
                Assert.Equal(f.sHelp16, App.ABB.Lguid.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub StageFiveWritesThePointsInPhysicalUnits()
        Dim result = NewFile("telsaza-points.txt")
        Run(Sub()
                Calibrate(Axes)
                ' The entered values 0, 60, 0 and 40 match the mapping that PhysicalX and
                ' PhysicalY reproduce.
                Finish("0", "60", "0", "40", result)
                Dim f = App.frmMain9
                Dim x = CType(Field("xPt1"), Integer()), y = CType(Field("yPt1"), Integer())
                Dim lines = File.ReadAllLines(result)
                ' One line per point, indices 0 through nTpts.
                Assert.Equal(f.nTpts + 1, lines.Length)
                For i = 0 To f.nTpts
                    ' Empty entries are dropped because a number may carry a leading space.
                    ' Parsing uses the invariant culture to match the file's dot decimals.
                    Dim xy = lines(i).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToArray()
                    Assert.Equal(PhysicalX(x(i)), xy(0), 4)
                    Assert.Equal(PhysicalY(y(i)), xy(1), 4)
                Next
                Assert.True(App.pointinfo.Visible)
                Assert.Equal(f.sHelp9, App.ABB.Lguid.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AfterStageFiveTheMouseShowsPhysicalCoordinates()
        Run(Sub()
                Calibrate(Axes)
                Finish("0", "60", "0", "40", NewFile("telsaza-points.txt"))
                For Each p In {New Point(400, 300), New Point(220, 460)}
                    MoveTo(App.frmMain9.PicMain, p.X, p.Y)
                    Dim shown = Regex.Match(App.pointinfo.Label5.Text, "x: (\S+)\s+y: (\S+)")
                    ' At (400, 300), for instance, the label must read x 30 and y 20, to 4
                    ' decimals.
                    Assert.Equal(PhysicalX(p.X), Double.Parse(shown.Groups(1).Value), 4)
                    Assert.Equal(PhysicalY(p.Y), Double.Parse(shown.Groups(2).Value), 4)
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' File > ResTrace once stage V has run, then the right handle dragged 100 pixels left.
    ''' </summary>
    <Fact>
    Public Sub RedrawingTheCurveAndDraggingTheFrame()
        Run(Sub()
                Calibrate(Axes)
                Finish("0", "60", "0", "40", NewFile("telsaza-points.txt"))
                App.ABB.ResTrace.PerformClick()
                Dim f = App.frmMain9
                ' The handle's left edge is taken before the drag. Pressing at 15 and releasing at
                ' -85 moves it 100 pixels left, so the frame line lands at the release point:
                ' handle - 100 + 15.
                Dim handle = f.RE.Left
                Press(f.RE, 15, 5)
                MoveTo(f.RE, -85, 5)
                Release(f.RE, -85, 5)
                Assert.Equal(handle - 100 + 15, f.LE.Left)
                Assert.Equal(f.LE.Left - f.LN.Left, f.LN.Width)
                Assert.Equal(f.LE.Left - 5, f.RE.Left)
                ' After ResTrace the picture's background is the very image that VOLET's pane
                ' shows.
                Assert.Same(App.VOLET.PicMain1.Image, f.PicMain.BackgroundImage)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveRecordsTheChosenName()
        Dim name = NewFile("telsaza-saved.txt")
        Run(Sub()
                FileNames.Enqueue(name)
                App.ABB.Enregistrer.PerformClick()
                ' The private field sFile records the full path typed into the save dialog.
                Assert.Equal(name, Field("sFile"))
            End Sub)
    End Sub

    <Fact>
    Public Sub PickingTheColourReadsTheClickedPixel()
        Run(Sub()
                OpenPicture()
                App.ABB.YToolStripMenuItem.PerformClick()
                ' After the colour command, stage one's button turns the next click on the picture
                ' into a colour pick. The red spot sets crbColor to red, with ItypeColor 1 and
                ' IpriseColor back at 0.
                Click(App.VOLET.Image1B)
                ClickAt(App.frmMain9.PicMain, RedSpot.X, RedSpot.Y)
                Assert.Equal(Color.Red.ToArgb(), CType(Field("crbColor"), Color).ToArgb())
                Assert.Equal(1, Field("ItypeColor"))
                Assert.Equal(0, App.frmMain9.IpriseColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub EchoSaysSoAndConfirmsTheEnd()
        Run(Sub()
                ' Checking Check1 turns the echo on, and the label says so. With the echo on,
                ' finishing stage V shows sMsgFin in a message box, which Said records.
                Click(App.VOLET.Check1)
                Assert.Equal("Avec echo", App.VOLET.Label1.Text)
                Calibrate(Axes)
                Finish("0", "60", "0", "40", NewFile("telsaza-points.txt"))
                Assert.Contains(App.frmMain9.sMsgFin, Said)
            End Sub)
    End Sub
End Class
