' Keeps a frame of sixteen RCT controls over PicMain and redraws it through DrawiT after a drag
' ends (RWS_MouseUp) or after a step move by iPasDeplacement. It also sizes PicMain to its image's
' proportions and draws shapes on two layers. Calls that write PicMain.Image build a fresh 830x613
' bitmap each time, so only the latest shape stays in that layer. Shapes drawn on Bm2 build up
' until Nettoi replaces Bm2 with a rescaled copy of VOLET.PicMain1's background. EchellesXY paints
' axes, ticks and labels straight onto the control's screen surface rather than into either
' bitmap.
Partial Friend Class frmMain9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After a drag with RWS, clears iMouseDwn and restores the handle to 11x10. It pulls the frame
    ''' back if RCT(16) has left PicMain on the left or come within 5 px of RCT(14), or if RCT(15)
    ''' has gone above RCT(13) or below the picture. Each branch rebuilds the dependent widths,
    ''' heights and centred controls from the corrected edge.
    ''' </summary>
    Private Sub RWS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RWS.MouseUp
        iMouseDwn = 0
        RWS.Width = 11
        RWS.Height = 10
        ' West clamp: RW goes 5 px inside PicMain and RCT(16) sits 5 px right of RW. RCT(13) and
        ' RCT(15) are then re-aligned to it, and their width is recomputed up to RCT(14).Left.
        If RCT(16).Left < PicMain.Left + 5 Then
            RW.Left = PicMain.Left + 5
            RCT(16).Left = RW.Left + 5
            RCT(13).Left = RCT(16).Left
            RCT(15).Left = RCT(16).Left
            RCT(13).Width = RCT(14).Left - RCT(13).Left
            RCT(15).Width = RCT(13).Width
            ' Centres RCT(2) on the horizontal span. For example, RCT(16).Left 105, RCT(13).Width
            ' 200 and RCT(2).Width 10 give 105 + 95 = 200; RCT(6) copies that Left.
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2
            RCT(6).Left = RCT(2).Left
            RWN.Left = RCT(16).Left - 5
            RWS.Left = RWN.Left
        ElseIf RCT(16).Left > RCT(14).Left - 5 Then
            ' East clamp: RW is placed 20 px left of RE, so RCT(16) lands 15 px left of RE; the
            ' remaining steps mirror the west clamp.
            RW.Left = RE.Left - 20
            RCT(16).Left = RW.Left + 5
            RCT(13).Left = RCT(16).Left
            RCT(15).Left = RCT(16).Left
            RCT(13).Width = RCT(14).Left - RCT(13).Left
            RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2
            RCT(6).Left = RCT(2).Left
            RWN.Left = RCT(16).Left - 5
            RWS.Left = RWN.Left
        End If
        ' An RCT(15) above RCT(13) would give a negative height. RS is therefore put 5 px below RN
        ' and RCT(15) 5 px below RS, then the heights of RCT(14) and RCT(16) and the centred
        ' RCT(4)/RCT(8) are recomputed.
        If RCT(15).Top < RCT(13).Top Then
            RS.Top = RN.Top + 5
            RCT(15).Top = RS.Top + 5
            RCT(14).Height = RCT(15).Top - RCT(13).Top
            RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2
            RCT(8).Top = RCT(4).Top
            RES.Top = RCT(15).Top - 5
            RWS.Top = RES.Top
        ElseIf RCT(15).Top > PicMain.Top + PicMain.Height Then
            ' Below the picture's bottom, RS is put 25 px above it, so RCT(15) lands 20 px above
            ' the bottom edge.
            RS.Top = PicMain.Top + PicMain.Height - 25
            RCT(15).Top = RS.Top + 5
            RCT(14).Height = RCT(15).Top - RCT(13).Top
            RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2
            RCT(8).Top = RCT(4).Top
            RES.Top = RCT(15).Top - 5
            RWS.Top = RES.Top
        End If

        ' RW follows RWN, which each clamp branch sets to RCT(16).Left - 5; DrawiT then repaints
        ' with the corrected geometry.
        RW.Left = RWN.Left
        DrawiT()
    End Sub


    ''' <summary>
    ''' Shifts all sixteen RCT controls right by DxRec unless RCT(14) is already within 10 px of
    ''' PicMain's right edge. The limit is tested only before the shift, so the frame can end up to
    ''' one step past it; the three methods below follow the same pattern.
    ''' </summary>
    Public Sub MoveRectXP(ByVal DxRec As Integer)
        If RCT(14).Left >= PicMain.Left + PicMain.Width - 10 Then Exit Sub
        For i = 1 To 16
            RCT(i).Left = RCT(i).Left + DxRec
        Next
    End Sub
    Public Sub MoveRectXM(ByVal DxRec As Integer)
        If RCT(16).Left <= PicMain.Left + 10 Then Exit Sub
        For i = 1 To 16
            RCT(i).Left = RCT(i).Left - DxRec
        Next
    End Sub
    ''' <summary>
    ''' Subtracts DyRec, so this moves the frame up, and stops once RCT(13) is within 10 px of
    ''' PicMain's top.
    ''' </summary>
    Public Sub MoveRectYP(ByVal DyRec As Integer)
        If RCT(13).Top <= PicMain.Top + 10 Then Exit Sub
        For i = 1 To 16
            RCT(i).Top = RCT(i).Top - DyRec
        Next
    End Sub
    ''' <summary>
    ''' Moves the frame down, stopping once RCT(15) is within 10 px of PicMain's bottom.
    ''' </summary>
    Public Sub MoveRectYM(ByVal DyRec As Integer)
        If RCT(15).Top >= PicMain.Top + PicMain.Height - 10 Then Exit Sub
        For i = 1 To 16
            RCT(i).Top = RCT(i).Top + DyRec
        Next
    End Sub


    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Raises the step only while it is between 1 and 99, so it tops out at 100; a step of 0 or
        ' less is never raised here.
        If iPasDeplacement < 100 And iPasDeplacement > 0 Then iPasDeplacement += 1
    End Sub

    Private Sub Label5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Lowers the step to a floor of 1.
        If iPasDeplacement > 1 Then iPasDeplacement -= 1
    End Sub

    Private Sub Label6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub


    ''' <summary>
    ''' Each of the four button handlers moves the frame one step in one direction, then redraws; a
    ''' click against a blocked edge still repaints but moves nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveRectXP(iPasDeplacement)
        DrawiT()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveRectXM(iPasDeplacement)
        DrawiT()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveRectYP(iPasDeplacement)
        DrawiT()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveRectYM(iPasDeplacement)
        DrawiT()
    End Sub


    ''' <summary>
    ''' Hides RCT(1) to RCT(8) and RCT(13) to RCT(16); RCT(9) to RCT(12) keep their current
    ''' visibility.
    ''' </summary>
    Public Sub HideRec()
        For i = 1 To 8
            RCT(i).Visible = False
        Next
        For i = 13 To 16
            RCT(i).Visible = False
        Next


    End Sub
    Public Sub ShowRec()
        For i = 1 To 16
            RCT(i).Visible = True
        Next
        ' Re-hides RCT(9) to RCT(12) after the blanket loop, so ShowRec always leaves those four
        ' hidden.
        For i = 9 To 12
            RCT(i).Visible = False
        Next

    End Sub

    Private Sub RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS.Click

    End Sub

    Private Sub RW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RW.Click

    End Sub

    Private Sub RN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RN.Click

    End Sub

    Private Sub REN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REN.Click

    End Sub

    Private Sub RES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RES.Click

    End Sub

    Private Sub RWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RWN.Click

    End Sub

    Private Sub RWS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RWS.Click

    End Sub

    Private Sub Ouvriruneimage2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Requires PicMain.Image to be set. A tall or square image gets height iHimg, a wide one width
    ''' iWimg, and the other side follows the image's ratio. For example, a 400 wide by 800 high
    ''' image with iHimg 600 gives 600 high and 600 * 400 / 800 = 300 wide.
    ''' </summary>
    Public Sub RegleTaille()

        Dim fw As Single
        If PicMain.Image.Height >= PicMain.Image.Width Then
            PicMain.Height = iHimg
            fw = PicMain.Height * PicMain.Image.Width / PicMain.Image.Height
            PicMain.Width = fw
        Else
            PicMain.Width = iWimg
            fw = PicMain.Width * PicMain.Image.Height / PicMain.Image.Width
            PicMain.Height = fw

        End If

        ' The control now has the image's proportions, so stretching fills it without distortion.
        PicMain.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub

    ''' <summary>
    ''' Removes characters from the end until the path ends with a backslash or is empty, so
    ''' "C:\img\a.png" yields "C:\img\". A path without a backslash ends empty, and at most 500
    ''' characters are removed.
    ''' </summary>
    Public Function FindJusqDSlash(ByVal sNomDePath As String) As String
        Dim sFin As String

        sFin = sNomDePath
        For i = 1 To 500
            If Strings.Right(sFin, 1) <> "\" And Strings.Right(sFin, 1) <> "" Then
                sFin = Mid(sFin, 1, sFin.Length - 1)
            Else
                Exit For
            End If
        Next

        Return sFin

    End Function
    Private Sub OuvriruneimaageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Draws a line from (XD1,YD1) to (XD2,YD2), a 10x10 square centred on (XD2,YD2) and a line on
    ''' to (XF,YF). They go on a new transparent 830x613 bitmap that replaces PicMain.Image, so any
    ''' earlier shape in that layer disappears while Bm2 is untouched.
    ''' </summary>
    Public Sub Draw2Line(ByVal LPN As Pen, ByVal XD1 As Integer, ByVal YD1 As Integer, ByVal XD2 As Integer, ByVal YD2 As Integer, ByVal XF As Integer, ByVal YF As Integer)
        Dim Img2 As New Bitmap(830, 613)

        Dim Im22 As Graphics = Graphics.FromImage(Img2)

        Im22.DrawLine(LPN, XD1, YD1, XD2, YD2)
        Im22.DrawRectangle(LPN, XD2 - 5, YD2 - 5, 10, 10)
        Im22.DrawLine(LPN, XD2, YD2, XF, YF)
        Im22.Dispose()


        PicMain.Image = Img2

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Same single-layer replacement without Refresh; the line shows when PicMain next repaints.
    ''' DrawLine2 below is the variant that refreshes at once.
    ''' </summary>
    Public Sub DrawLine(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal XF As Integer, ByVal YF As Integer)
        Dim Img2 As New Bitmap(830, 613)

        Dim Im22 As Graphics = Graphics.FromImage(Img2)

        Im22.DrawLine(LPN, XD, YD, XF, YF)
        Im22.Dispose()

        PicMain.Image = Img2


    End Sub
    ''' <summary>
    ''' Draws on the shared Bm2, so the line stays with earlier Bm2 shapes until Nettoi replaces
    ''' Bm2.
    ''' </summary>
    Public Sub DrawLine1(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal XF As Integer, ByVal YF As Integer)


        Dim Img1 As Graphics = Graphics.FromImage(Bm2)

        Img1.DrawLine(LPN, XD, YD, XF, YF)
        Img1.Dispose()

        ' Reassigning makes Bm2 the displayed background; DrawLine3 and DrawEllips3 skip this and
        ' show only if Bm2 is already the background.
        PicMain.BackgroundImage = Bm2
        Me.Refresh()
    End Sub
    Public Sub DrawLine2(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal XF As Integer, ByVal YF As Integer)

        Dim Img2 As New Bitmap(830, 613)

        Dim Img1 As Graphics = Graphics.FromImage(Img2)

        Img1.DrawLine(LPN, XD, YD, XF, YF)
        Img1.Dispose()

        PicMain.Image = Img2

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' DrawEllips and DrawRct outline the box XD, YD, width, height on Bm2 and set it as
    ''' background, without refreshing the form.
    ''' </summary>
    Public Sub DrawEllips(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal LpX As Integer, ByVal HgX As Integer)


        Dim Img1 As Graphics = Graphics.FromImage(Bm2)


        Img1.DrawEllipse(LPN, XD, YD, LpX, HgX)
        Img1.Dispose()

        PicMain.BackgroundImage = Bm2
    End Sub
    Public Sub DrawRct(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal Lr As Integer, ByVal Hr As Integer)


        Dim Img1 As Graphics = Graphics.FromImage(Bm2)


        Img1.DrawRectangle(LPN, XD, YD, Lr, Hr)
        Img1.Dispose()

        PicMain.BackgroundImage = Bm2
    End Sub
    Private Sub OuvriruneimageToolStripMenuItem_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReTraceALL()


    End Sub
    ''' <summary>
    ''' Resets the persistent layer by stretching VOLET.PicMain1's background to PicMain's current
    ''' size on a new 830x613 bitmap. That bitmap becomes Bm2 and the background, dropping shapes
    ''' drawn earlier; any part of PicMain beyond 830x613 falls outside it.
    ''' </summary>
    Public Sub Nettoi()
        Dim Img2 As Bitmap = New Bitmap(830, 613)
        Dim Img22 As Graphics = Graphics.FromImage(Img2)
        Dim rcDst As Rectangle = New Rectangle(0, 0, PicMain.Width, PicMain.Height)

        Img22.DrawImage(VOLET.PicMain1.BackgroundImage, rcDst)
        Img22.Dispose()

        ' Counts how many times the layer has been rebuilt.
        iFoisRetrace += 1
        Bm2 = Img2

        PicMain.BackgroundImage = Bm2

    End Sub
    'TRace une seule couleur sur Bitmap
    Public Sub DrawLine3(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal XF As Integer, ByVal YF As Integer)

        ' Draws on Bm2 and refreshes; the line shows only if Bm2 is already PicMain's background,
        ' as after Nettoi or DrawLine1.
        Dim Img1 As Graphics = Graphics.FromImage(Bm2)

        Img1.DrawLine(LPN, XD, YD, XF, YF)
        Img1.Dispose()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Like DrawLine3 for ellipses but without a refresh, so the shape appears at a later Refresh
    ''' or repaint.
    ''' </summary>
    Public Sub DrawEllips3(ByVal LPN As Pen, ByVal XD As Integer, ByVal YD As Integer, ByVal LpX As Integer, ByVal HgX As Integer)


        Dim Img1 As Graphics = Graphics.FromImage(Bm2)


        Img1.DrawEllipse(LPN, XD, YD, LpX, HgX)
        Img1.Dispose()
    End Sub
    ''' <summary>
    ''' The axes meet at (mgL + xE0, mgT + sH), where sW = mgW - xE0 and sH = mgH - yE0. Each axis
    ''' gets ten blue major ticks, ten red minor ticks per interval and six labels from Xmin..Xmax
    ''' or Ymin..Ymax, inside a black border. The ByRef parameters are only read.
    ''' </summary>
    Public Sub EchellesXY(ByRef xE0 As Short, ByRef yE0 As Short, ByRef mgL As Short, ByRef mgT As Short, ByRef iClr1 As Short, ByRef iClr2 As Short, ByRef iClr3 As Short, ByRef eSpg As Short, ByRef eSpp As Short, ByRef mgH As Short, ByRef mgW As Short, ByRef Xmin As Single, ByRef Xmax As Single, ByRef Ymin As Single, ByRef Ymax As Single, ByVal VarX As String, ByVal VarY As String)

        Dim gD As System.Drawing.Graphics
        Dim Valint As String
        Dim Graduation, mgL0, rx0, ry0, dRx, dRY As Single
        Dim mgT0, gs6, gs7, gs8, gs9 As Single
        Dim sW, sH As Single

        ' CreateGraphics paints straight on screen, so all of this is lost when PicMain next
        ' repaints unless drawn again.
        gD = Me.PicMain.CreateGraphics()

        ' Any runtime error jumps to Z, which still disposes gD.
        On Error GoTo Z


        mgL0 = mgL
        mgT0 = mgT
        sW = mgW - xE0
        sH = mgH - yE0
        ' Nothing is drawn unless both spans are positive.
        If sW > 0 And sH > 0 Then

            gs6 = mgL0 + xE0
            gs7 = mgL0 + sW + xE0

            gs8 = sH + mgT0
            gs9 = gs8
            gD.DrawLine(Pens.Blue, gs6, gs8, gs7, gs9)

            rx0 = 0
            ry0 = 0
            dRx = 0
            dRY = 0
            For i = 1 To 10
                ' Major X ticks sit at 0% to 90% of sW from the Y axis, so sW 500 spaces them 50
                ' px apart. Even-numbered ticks start 5 px lower, making them 5 px shorter than
                ' eSpg.
                gs6 = mgL0 + xE0 + (i - 1) * 0.1 * sW
                gs7 = gs6
                gs8 = sH + mgT0 - eSpg
                gs9 = sH + mgT0
                If i = 2 Or i = 4 Or i = 6 Or i = 8 Or i = 10 Then
                    'pour economie place
                    gs8 = gs8 + 5
                End If
                gD.DrawLine(Pens.Blue, gs6, gs8, gs7, gs9)

                'Trace grille en RED
                For j = 2 To 11
                    ' Minor red ticks step 1% of sW, ten per major, the tenth landing on the next
                    ' major or at 100%. Each is eSpp tall above the axis, 5 px apart when sW is
                    ' 500.
                    rx0 = gs6 + (j - 1) * 0.01 * sW
                    ry0 = rx0
                    dRx = mgT0 + sH - eSpp
                    dRY = mgT0 + sH
                    gD.DrawLine(Pens.Red, rx0, dRx, ry0, dRY)
                Next


            Next

            'Le long de Y' 

            gs6 = mgL0 + xE0
            gs7 = gs6
            gs8 = mgT0
            gs9 = mgT0 + sH

            gD.DrawLine(Pens.Blue, gs6, gs8, gs7, gs9)

            rx0 = 0
            ry0 = 0
            dRx = 0
            dRY = 0
            For i = 1 To 10
                ' Y ticks are measured down from mgT, 0% to 90% of sH, with red minors at 1% steps
                ' below each; even majors end 5 px short.
                gs8 = mgT0 + (i - 1) * 0.1 * sH
                gs9 = gs8
                gs6 = mgL0 + xE0
                gs7 = mgL0 + xE0 + eSpg
                If i = 2 Or i = 4 Or i = 6 Or i = 8 Or i = 10 Then gs7 = gs7 - 5

                gD.DrawLine(Pens.Blue, gs6, gs8, gs7, gs9)
                For j = 2 To 11
                    ry0 = gs8 + (j - 1) * 0.01 * sH
                    rx0 = ry0
                    dRx = mgL0 + xE0
                    dRY = mgL0 + xE0 + eSpp

                    gD.DrawLine(Pens.Red, dRx, ry0, dRY, rx0)
                    ' Black border from (mgL, mgT - 1) to (mgL + mgW + 1, mgT + mgH), enclosing
                    ' the xE0 and yE0 margins as well.
                    gD.DrawLine(Pens.Black, mgL, mgT - 1, mgL + mgW + 1, mgT - 1)
                    gD.DrawLine(Pens.Black, mgL, mgT - 1, mgL, mgT + mgH)
                    gD.DrawLine(Pens.Black, mgL + mgW + 1, mgT - 1, mgL + mgW + 1, mgT + mgH)
                    gD.DrawLine(Pens.Black, mgL, mgT + mgH, mgL + mgW + 1, mgT + mgH)
                Next


            Next


            'ECHELLE EN X

            For i = 1 To 6
                ' Six labels at 0%, 20% up to 100% of the range, so Xmin 0 and Xmax 10 give 0, 2,
                ' 4, 6, 8, 10.
                Graduation = Xmin + 0.2 * (i - 1) * (Xmax - Xmin) ' ICI C REEL

                Valint = Str(Graduation)
                If i = 6 Then
                    ' Labels start 80 px right of mgL and step a fifth of mgW - 100; the last uses
                    ' 50 px, pulling it 30 px left. With mgL 0 and mgW 600 they sit at 80, 180,
                    ' 280, 380, 480 and 550.
                    gs6 = mgL + 50 + 0.2 * (mgW - 100) * (i - 1)
                    gs8 = mgT + sH + 15
                Else
                    gs6 = mgL + 80 + 0.2 * (mgW - 100) * (i - 1)
                    gs8 = mgT + sH + 15
                End If
                j1 = 0
                'afficher expo
                For j = 1 To 21
                    ' Records the position of the last "E" in the first 21 characters of Str's
                    ' output, which marks exponent notation.
                    If Mid(Str(Graduation), j, 1) = "E" Then j1 = j

                Next
                If j1 > 0 Then
                    ' Keeps six leading characters plus the exponent. Str(1.234567E-05) gives "
                    ' 1.234567E-05", with Str's leading space for positives, which becomes "
                    ' 1.234E-05".
                    Valint = Mid(Str(Graduation), 1, 6) & Mid(Str(Graduation), j1, 5)
                    gD.DrawString(Valint, Me.Font, Drawing.Brushes.Blue, gs6, gs8)
                Else
                    If Graduation = 0 Then

                        ' A zero graduation is written as a fixed "0.000".
                        gD.DrawString("0.000", Me.Font, Drawing.Brushes.Blue, gs6, gs8)
                    Else

                        If Val(Graduation) >= 0 And Val(Graduation) <= 1 Then

                        ElseIf Val(Graduation) <= 0 And Val(Graduation) >= -1 Then

                        Else

                        End If
                    End If


                End If
            Next

            For i = 1 To 6
                Graduation = Ymin + 0.2 * (i - 1) * (Ymax - Ymin) ' ICI C REEL
                Valint = Str(Graduation)

                gs6 = mgL + 4

                ' Y labels rise from 3 px above the X axis in steps of a fifth of sH, at x = mgL +
                ' 4. With mgT 0 and sH 400 their tops are 397, 317, 237, 157, 77 and -3.
                gs8 = mgT + sH - 3 - 0.2 * (mgH - yE0) * (i - 1)

                j1 = 0
                'afficher expo
                For j = 1 To 21
                    If Mid(Str(Graduation), j, 1) = "E" Then j1 = j

                Next
                If j1 > 0 Then
                    Valint = Mid(Str(Graduation), 1, 6) & Mid(Str(Graduation), j1, 5)
                    gD.DrawString(Valint, Me.Font, Drawing.Brushes.Blue, gs6, gs8)
                Else
                    If Graduation = 0 Then

                    Else

                        If Val(Graduation) >= 0 And Val(Graduation) <= 1 Then

                        ElseIf Val(Graduation) <= 0 And Val(Graduation) >= -1 Then

                        Else

                        End If
                    End If

                End If
            Next

        End If
        gD.Dispose()
        Exit Sub
' Error exit: releases the Graphics and returns with the drawing left partial.
Z:
        gD.Dispose()
    End Sub

End Class
