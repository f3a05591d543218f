' Handles mouse input on the PicMain picture box for placing and calibrating points over an image,
' and redraws the stored points with their connecting segments. The MouseDown handler dispatches
' on shared form-level flags in a fixed order: physical-coordinate mode, optional pixel-colour
' sampling, point selection, four-click axis calibration, line-point entry and smoothing start.
' DoubleClick parks the line modes (iLigne into iLigne2, iLigneC into iLigneC2), and the next
' MouseDown restores them, so the two handlers cooperate through these flags. The redraw routines
' replay the xPt/yPt or xPt1/yPt1 arrays from index 1, and any error jumps to an end label and
' stops drawing.
Imports System.Drawing.Drawing2D
Partial Friend Class frmMain9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws points 1 to NumL straight onto PicMain's screen surface as a violet box with a blue
    ''' cross, plus a segment back to the previous index; because the loop starts at 1, the i &gt; 0
    ''' test always passes, so point 0 is joined to point 1 but gets no box of its own.
    ''' </summary>
    Sub ReTraceDs()
        Dim g As Graphics = PicMain.CreateGraphics

        ' Any error, such as an index past the array bounds, jumps to a: so the Graphics object is
        ' still disposed.
        On Error GoTo a
        For i = 1 To NumL

            g.DrawRectangle(Pens.Violet, xPt(i) - RecWT, yPt(i) - RecHT, 2 * RecWT, 2 * RecHT)
            g.DrawLine(Pens.Blue, xPt(i) - RecWT, yPt(i), xPt(i) + RecWT, yPt(i))
            g.DrawLine(Pens.Blue, xPt(i), yPt(i) - RecHT, xPt(i), yPt(i) + RecHT)
            If i > 0 Then g.DrawLine(Pens.Blue, xPt(i), yPt(i), xPt(i - 1), yPt(i - 1))
        Next
a:
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Performs the same drawing as ReTraceDs, step for step.
    ''' </summary>
    Sub ReTrace1s()
        Dim g As Graphics = PicMain.CreateGraphics

        On Error GoTo a
        For i = 1 To NumL

            g.DrawRectangle(Pens.Violet, xPt(i) - RecWT, yPt(i) - RecHT, 2 * RecWT, 2 * RecHT)
            g.DrawLine(Pens.Blue, xPt(i) - RecWT, yPt(i), xPt(i) + RecWT, yPt(i))
            g.DrawLine(Pens.Blue, xPt(i), yPt(i) - RecHT, xPt(i), yPt(i) + RecHT)
            If i > 0 Then g.DrawLine(Pens.Blue, xPt(i), yPt(i), xPt(i - 1), yPt(i - 1))
        Next
a:
        g.Dispose()
    End Sub
    Sub ReTracePART3()
        On Error GoTo a
        i = iCpoint
        ' Passes the previous, selected and following points to Draw2Line in hot pink; nothing is
        ' drawn when iCpoint is 0, and an index past the end of xPt1 is caught by the error jump.
        If i > 0 Then Draw2Line(Pens.HotPink, xPt1(i - 1), yPt1(i - 1), xPt1(i), yPt1(i), xPt1(i + 1), yPt1(i + 1))
a:
    End Sub
    Sub ReTracePART3FND()
        On Error GoTo a
        For i = 1 To nTpts
            ' Skips the selected point and the one after it, so those markers and their incoming
            ' segments are left for ReTracePART3; with iCpoint = 4, points 4 and 5 and segments
            ' 3–4 and 4–5 are not drawn here.
            If i <> iCpoint And i <> iCpoint + 1 Then
                DrawEllips(Pens.RoyalBlue, xPt1(i) - 3, yPt1(i) - 3, 6, 6)
                If i > 0 Then DrawLine1(Pens.HotPink, xPt1(i), yPt1(i), xPt1(i - 1), yPt1(i - 1))
            End If
        Next
a:
    End Sub
    Sub ReTracePART3ALL()
        ' Builds a new background from VOLET.PicMain1's image, scaled to PicMain's current size,
        ' which drops any earlier overlay before the points are replayed.
        Dim Bm1 As New Bitmap(830, 613)


        Dim gc1 As Graphics = Graphics.FromImage(Bm1)
        Dim f1 As New Rectangle(0, 0, PicMain.Width, PicMain.Height)

        gc1.DrawImage(VOLET.PicMain1.BackgroundImage, f1)
        gc1.Dispose()
        ' This counter is reset to 0 by the DoubleClick handler before it calls this routine.
        iFoisRetrace += 1
        Bm2 = Bm1
        PicMain.BackgroundImage = Bm2

        On Error GoTo a
        For i = 1 To nTpts

            DrawEllips(Pens.RoyalBlue, xPt1(i) - 3, yPt1(i) - 3, 6, 6)
            If i > 0 Then DrawLine1(Pens.Blue, xPt1(i), yPt1(i), xPt1(i - 1), yPt1(i - 1))

        Next
a:
    End Sub
    Sub ReTracePART3Ds()
        ' Repeats ReTracePART3ALL's point pass in hot pink directly on screen, without rebuilding
        ' the background.
        Dim g As Graphics = PicMain.CreateGraphics

        On Error GoTo a
        For i = 1 To nTpts

            g.DrawEllipse(Pens.RoyalBlue, xPt1(i) - 3, yPt1(i) - 3, 6, 6)
            If i > 0 Then g.DrawLine(Pens.HotPink, xPt1(i), yPt1(i), xPt1(i - 1), yPt1(i - 1))

        Next
a:
        g.Dispose()
    End Sub
    Private Sub PicMain_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MainMenu1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)


    End Sub

    ''' <summary>
    ''' Maps one hex digit to its decimal value as text, e.g. "c" gives "12"; because And binds
    ''' tighter than Or, a digit 1 to 9 (or any text whose Val lies in that range, such as "7x") is
    ''' returned unchanged, and input matching no branch leaves the result as Nothing.
    ''' </summary>
    Public Function dechex(ByRef jhex) As String
        If jhex = "0" Or Val(jhex) > 0 And Val(jhex) <= 9 Then dechex = jhex : GoTo Etape
        If jhex = "A" Or jhex = "a" Then dechex = "10" : GoTo Etape
        If jhex = "B" Or jhex = "b" Then dechex = "11" : GoTo Etape
        If jhex = "C" Or jhex = "c" Then dechex = "12" : GoTo Etape
        If jhex = "d" Or jhex = "D" Then dechex = "13" : GoTo Etape
        If jhex = "e" Or jhex = "E" Then dechex = "14" : GoTo Etape
        If jhex = "f" Or jhex = "F" Then dechex = "15" : GoTo Etape
Etape:
    End Function

    Private Sub PicMain_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMain.Click
    End Sub

    Private Sub PicMain_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMain.DoubleClick

        ' Acts only in step 1; errors after the jump setup exit silently.
        If iEtape1 <> 1 Then Exit Sub
        ABB.Lguid.Text = sHelp12
        NETTOIIMG()
        On Error GoTo a
        iFoisRetrace = 0

        iDBLCLK = 1
        ' Moving iPCorr1 from 13 to 15 rebuilds the image and all points, and it enables
        ' MouseDown's TrouvePoint branch, which needs iPCorr1 = 15.
        If iPCorr1 = 13 Then
            iPCorr1 = 15
            Nettoi()
            ReTracePART3ALL()
        End If
        ' Parks line entry in iLigne2; the next MouseDown sets iLigne back to 1 before it handles
        ' the click.
        If iLigne = 1 Then
            iLigne = 0
            iLigne2 = 1
        End If

        ' Parks corner selection the same way and sets iLigneC1 so that the next MouseDown calls
        ' FindIpoint once.
        If iLigneC = 1 Then
            iLigneC = 0
            iLigneC2 = 1
            iLigneC1 = 1
            Yswap = 0

            ' Yswap is cleared first, so only a nonzero value left after DiamColor replaces
            ' yPt(iMouve).
            DiamColor(xMouve, yMouve, iMouve)
            If Yswap <> 0 Then yPt(iMouve) = Yswap
            ReTraceALL()

        End If
        Exit Sub
a:

    End Sub

    Private Sub PicMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicMain.DragDrop

    End Sub

    Private Sub PicMain_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMain.EnabledChanged

    End Sub

    Private Sub PicMain_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicMain.MouseDoubleClick
    End Sub

    Private Sub PicMain_MouseDown1(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles PicMain.MouseDown

        ' In physical-coordinate mode the press goes only to ToPhysA, and all other handling is
        ' skipped.
        If iCoordPhys = 1 Then ToPhysA(EventArgs.X, EventArgs.Y) : Exit Sub
        If iEtape1 <> 1 Then Exit Sub

        Xposed = EventArgs.X
        yposed = EventArgs.Y
        iMouveRect = 1 ' pour aller seulement sur le double click
        If IpriseColor = 1 Then
            ' GetPixel reads from a copy of the background, and ScaleW/ScaleH convert control
            ' coordinates into image pixel coordinates.
            Dim bmp1 As Bitmap = New Bitmap(PicMain.BackgroundImage)
            crbColor = bmp1.GetPixel(EventArgs.X * ScaleW, EventArgs.Y * ScaleH)
            bmp1.Dispose()
            IpriseColor = 0
            ' Classifies the sampled colour by its dominant channel (1 red, 2 green, 3 blue); ties
            ' fall to the later channel, so (200,200,50) gives 2 and (100,50,100) gives 3.
            If crbColor.R > crbColor.G Then
                If crbColor.R > crbColor.B Then
                    ItypeColor = 1
                Else
                    ItypeColor = 3
                End If
            Else
                If crbColor.G > crbColor.B Then
                    ItypeColor = 2
                Else
                    ItypeColor = 3
                End If
            End If

        End If

        On Error GoTo a
        If iEtape1 = 1 Then
            If iPCorr = 9 And iPCorr1 = 15 And iLissage <> 1 Then

                TrouvePoint(EventArgs.X, EventArgs.Y)
            ElseIf iPCorr1 = 11 Then
            End If
            ' Calibration takes four presses: 1 and 2 store the X-axis reference points and 3 and
            ' 4 the Y-axis ones, each marked with a target; after the fourth press RotEchelle runs
            ' and the sequence resets to 0.
            If iRechelle > 0 Then
                Select Case iRechelle
                    Case 1

                        xEchX1 = EventArgs.X
                        yEchX1 = EventArgs.Y
                        DrawEllips(Pens.Crimson, EventArgs.X - 6, EventArgs.Y - 6, 12, 12)
                        DrawEllips(Pens.BlueViolet, EventArgs.X - 10, EventArgs.Y - 10, 20, 20)
                        DrawLine1(Pens.Brown, EventArgs.X, EventArgs.Y - 10, EventArgs.X, EventArgs.Y + 10)
                        DrawLine1(Pens.Brown, EventArgs.X - 10, EventArgs.Y, EventArgs.X + 10, EventArgs.Y)
                        iRechelle += 1
                        Cursor = Cursors.Cross
                        ABB.Lguid.Text = sHelp13
                    Case 2

                        xEchX2 = EventArgs.X
                        yEchX2 = EventArgs.Y
                        DrawEllips(Pens.Crimson, EventArgs.X - 6, EventArgs.Y - 6, 12, 12)
                        DrawEllips(Pens.BlueViolet, EventArgs.X - 10, EventArgs.Y - 10, 20, 20)
                        DrawLine1(Pens.Brown, EventArgs.X, EventArgs.Y - 10, EventArgs.X, EventArgs.Y + 10)
                        DrawLine1(Pens.Brown, EventArgs.X - 10, EventArgs.Y, EventArgs.X + 10, EventArgs.Y)
                        iRechelle += 1
                        Cursor = Cursors.Cross
                        ABB.Lguid.Text = sHelp14
                    Case 3

                        xEchY1 = EventArgs.X
                        yEchY1 = EventArgs.Y
                        DrawEllips(Pens.Crimson, EventArgs.X - 6, EventArgs.Y - 6, 12, 12)
                        DrawEllips(Pens.BlueViolet, EventArgs.X - 10, EventArgs.Y - 10, 20, 20)
                        DrawLine1(Pens.Brown, EventArgs.X, EventArgs.Y - 10, EventArgs.X, EventArgs.Y + 10)
                        DrawLine1(Pens.Brown, EventArgs.X - 10, EventArgs.Y, EventArgs.X + 10, EventArgs.Y)
                        iRechelle += 1
                        Cursor = Cursors.Cross
                        ABB.Lguid.Text = sHelp15
                    Case 4

                        xEchY2 = EventArgs.X
                        yEchY2 = EventArgs.Y
                        DrawEllips(Pens.Crimson, EventArgs.X - 6, EventArgs.Y - 6, 12, 12)
                        DrawEllips(Pens.BlueViolet, EventArgs.X - 10, EventArgs.Y - 10, 20, 20)
                        DrawLine1(Pens.Brown, EventArgs.X, EventArgs.Y - 10, EventArgs.X, EventArgs.Y + 10)
                        DrawLine1(Pens.Brown, EventArgs.X - 10, EventArgs.Y, EventArgs.X + 10, EventArgs.Y)
                        RotEchelle()
                        If iEcho = 1 Then
                        End If
                        iRechelle = 0
                        Cursor = Cursors.Default
                        ABB.Lguid.Text = sHelp16
                    Case Else
                        ABB.Lguid.Text = "5"
                End Select

            End If


            ' Re-arms the corner mode parked by DoubleClick.
            If iLigneC2 = 1 Then iLigneC = 1 : iLigneC2 = 0
            If iLigneC = 1 Then
                Xposed = EventArgs.X : yposed = EventArgs.Y
                If iLigneC1 = 1 Then
                    ' iDBLCLK is set by DoubleClick and cleared at the end of each MouseDown, so
                    ' this redraw runs only when no double-click came after the previous press.
                    If iDBLCLK = 0 Then ReTraceFND() : ReTrace()
                    FindIpoint(Xposed, yposed)
                    iLigneC1 = 0
                    iEtape2A = 2
                End If

            End If

        End If
        If iLigne2 = 1 Then iLigne = 1 : iLigne2 = 0
        If iLigne = 1 Then
            Xposed = EventArgs.X : yposed = EventArgs.Y
            ' A new point slot opens only when iLigne1 is 1; otherwise the press overwrites index
            ' NumL. With NumL = 3 and iLigne1 = 1 the point goes to 4, and later presses keep
            ' replacing point 4.
            If iLigne1 = 1 Then
                NumL += 1
                iLigne1 = 0
                iPougeGuid = 1

            End If
            xPt(NumL) = Xposed
            yPt(NumL) = yposed

            DrawRct(Pens.Blue, Xposed - RecWT, yposed - RecHT, 2 * RecWT, 2 * RecHT)
            DrawLine1(Pens.Blue, Xposed - RecWT, yposed, Xposed + RecWT, yposed)
            DrawLine1(Pens.Blue, Xposed, yposed - RecHT, Xposed, yposed + RecHT)
            ' When NumL is 0 only the marker is drawn, because there is no earlier point to join.
            If NumL > 0 Then DrawLine1(Pens.Blue, xPt(NumL), yPt(NumL), xPt(NumL - 1), yPt(NumL - 1))
            Yswap = 0
            If Yswap <> 0 Then yPt(NumL) = Yswap

        End If
        ' Smoothing records the press position as its start point and moves iEtape4 from 1 to 2.
        If iLissage = 1 Then
            VisBox()
            iLissage1 = 1
            xDLiss = EventArgs.X
            yDLiss = EventArgs.Y
            If iEtape4 = 1 Then iEtape4 = 2
        End If
        ' Reached only on the normal path; after an error, iDBLCLK keeps its previous value.
        iDBLCLK = 0
        Exit Sub
a:

    End Sub
End Class
