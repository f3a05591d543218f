''' <summary>
''' Drives the program through its stages, on a picture the tests draw: white, with a black
''' horizontal line (the curve) at row LineY and a red square around RedSpot.
''' </summary>
Friend Module Curve
    Public Const LineY As Integer = 300
    Public ReadOnly RedSpot As New Point(600, 100)

    Public Function Picture() As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "telsaza-curve.png")
        Using b As New Bitmap(830, 613), g = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.DrawLine(Pens.Black, 0, LineY, 829, LineY)
            g.FillRectangle(Brushes.Red, RedSpot.X - 5, RedSpot.Y - 5, 10, 10)
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ''' <summary>
    ''' A Windows metafile of 200 x 100 pixels with a black rectangle from (20, 20) to (180, 80).
    ''' </summary>
    Public Function Metafile() As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "telsaza-plan.wmf")
        ' Each record's function and parameters: anisotropic mapping, window origin and extent, a
        ' solid black brush and its selection, the rectangle (bottom, right, top, left), the end.
        Dim records = {New Integer() {&H103, 8}, New Integer() {&H20B, 0, 0}, New Integer() {&H20C, 100, 200}, New Integer() {&H2FC, 0, 0, 0, 0}, New Integer() {&H12D, 0}, New Integer() {&H41B, 80, 180, 20, 20}, New Integer() {0}}
        ' Placeable header: key, bounds, 96 units an inch; then its checksum and the file header.
        Dim placeable = {&HCDD7, &H9AC6, 0, 0, 0, 200, 100, 96, 0, 0}
        Using w As New BinaryWriter(File.Create(path))
            For Each v In placeable : w.Write(CUShort(v)) : Next
            w.Write(CUShort(placeable.Aggregate(Function(a, b) a Xor b)))
            w.Write(CUShort(1)) : w.Write(CUShort(9)) : w.Write(CUShort(&H300))
            w.Write(CUInt(9 + records.Sum(Function(r) r.Length + 2)))
            w.Write(CUShort(1)) : w.Write(CUInt(7)) : w.Write(CUShort(0))
            For Each r In records
                w.Write(CUInt(r.Length + 2))
                For Each v In r : w.Write(CUShort(v)) : Next
            Next
        End Using
        Return path
    End Function

    ''' <summary>
    ''' File > Open, with the dialog answered; Mono's clipboard then says it holds no bitmap.
    ''' </summary>
    Public Sub OpenPicture()
        FileNames.Enqueue(Picture())
        App.ABB.OuvriruneimageToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Stage I: a click at each point, then a double-click.
    ''' </summary>
    Public Sub MarkPoints(ByVal ParamArray points As Point())
        Click(App.VOLET.Image1B)
        For Each p In points
            ClickAt(App.frmMain9.PicMain, p.X, p.Y)
        Next
        Raise(App.frmMain9.PicMain, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Stages I, III and IV: four points two rows below the line, interpolated, then the axes'
    ''' reference points clicked (two on OX, two on OY).
    ''' </summary>
    Public Sub Calibrate(ByVal ParamArray references As Point())
        OpenPicture()
        MarkPoints(New Point(100, LineY + 2), New Point(300, LineY + 2), New Point(500, LineY + 2), New Point(700, LineY + 2))
        Click(App.VOLET.Image3B)
        Click(App.VOLET.Image4B)
        For Each p In references
            ClickAt(App.frmMain9.PicMain, p.X, p.Y)
        Next
    End Sub

    ''' <summary>
    ''' Stage V: the physical values of the reference points, typed in EchelPhys2, and the file
    ''' named in the save dialog.
    ''' </summary>
    Public Sub Finish(ByVal x1 As String, ByVal x2 As String, ByVal y1 As String, ByVal y2 As String, ByVal file As String)
        Click(App.VOLET.Image5B)
        App.EchelPhys2.TextBox1.Text = x1
        App.EchelPhys2.TextBox2.Text = x2
        App.EchelPhys2.TextBox3.Text = y1
        App.EchelPhys2.TextBox4.Text = y2
        FileNames.Enqueue(file)
        App.EchelPhys2.Button1.PerformClick()
    End Sub
End Module
