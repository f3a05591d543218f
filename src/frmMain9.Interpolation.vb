' Handles the drawing panel's option controls and densifies a polyline, snapping the new points
' vertically onto image features. Smooth walks the original points xPt/yPt and writes them into
' xPt1/yPt1, adding nInterSeg evenly spaced points per segment. For each added point it calls
' DiamColor, which probes a vertical strip of pixels and reports the chosen row through the shared
' Yswap field and the colour arrays iRpt/iGpt/iBpt. The DiamColor variants share that contract,
' each working on a temporary bitmap copy that is disposed when the probe ends. Combo1 supplies
' the nInterSeg that Smooth reads, and iLne and iLneC switch line modes by clearing each other's
' flags.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Partial Friend Class frmMain9
    Inherits System.Windows.Forms.Form

    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Mirrors the check box into iEcho (1 when checked, 0 otherwise) and updates its caption
        ' to match.
        If VOLET.Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            iEcho = 1
            VOLET.Label1.Text = "Avec echo"

        Else
            iEcho = 0
            VOLET.Label1.Text = "Sans echo"
        End If


    End Sub
    Public Sub Coler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        CollerUneImage()

    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Counts a step and calls QuittLaLigne before taking the new count. Val reads only the
        ' leading number of the text, so a non-numeric entry gives 0, which Smooth later replaces
        ' with 4.
        iThisStep = iThisStep + 1
        QuittLaLigne()
        nInterSeg = Val(VOLET.Combo1.Text)
        ABB.Lguid.Text = sHelp1 & VOLET.Combo2.Text & sHelp2 & VOLET.Combo1.Text
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub frmMain9_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors from closing file 202 or deleting sFNave are swallowed so that End still runs;
        ' End stops the whole application, not just this form.
        Try

            FileClose(202)
            Kill(sFNave)
        Catch ex As Exception
        End Try
        End

    End Sub


    Sub recSize(ByRef isiz As Short)
        ' Resizes the markers at indices 0 to 200, 201 in all, to an isiz by isiz square.
        For i = 0 To 200
            RecHing1(i).Width = isiz
            RecHing1(i).Height = isiz
        Next
    End Sub

    Sub iDcmnc(ByRef icMnc As Short)
        iDigCommence = icMnc
        If icMnc = 1 Then
        End If

    End Sub

    Public Sub IDot()

    End Sub

    Sub iLne(ByRef i As Short)
        ' Clears iLigneC so that iLneC's mode is off while this line mode is active.
        iLigneC = 0
        iLigne = i
        Me.Cursor = System.Windows.Forms.Cursors.Cross

    End Sub
    Public Sub iLneC(ByRef i As Short)
        ' Clears iLigne, iLigne1 and iLigne2 so that only this mode stays active, the reverse of
        ' iLne.
        iLigneC = i
        iLigneC1 = i
        iLigne = 0
        iLigne1 = 0
        iLigne2 = 0

    End Sub


    Sub Smooth()

        iLigneC = 0
        iLigneC1 = 0
        iLigneC2 = 0
        ' A count of 0 (never set, or a non-numeric combo entry) falls back to 4 added points per
        ' segment.
        If nInterSeg = 0 Then
            nInterSeg = 4
        End If

        ' Any error here jumps to L0 and ends smoothing silently, so nTpts and the iRefL arrays
        ' may be left partly filled. DiamColor handles its own errors.
        On Error GoTo L0
        Dim do0 As Single

        ' With nInterSeg = 4, do0 = 0.2, so the added points sit at 0.2, 0.4, 0.6 and 0.8 of each
        ' segment.
        If nInterSeg Then do0 = 1 / (nInterSeg + 1)

        ' i1 is the write index into xPt1/yPt1 and starts at -1 so the first increment lands on 0.
        ' Each segment fills nInterSeg + 1 slots: its start point, then the added points.
        i1 = -1
        For i = 0 To NumL - 1
            i1 = i1 + 1
            xPt1(i1) = xPt(i)
            yPt1(i1) = yPt(i)
            Dim ux As Long
            Dim ux1 As Long
            ux = i1
            ux1 = i1
            ' An original point's iRefPt is its own new index; ux keeps that index for the added
            ' points that follow it.
            iRefPt(i1) = ux

            ' The loop reads xPt(i + 1), so xPt and yPt must hold NumL + 1 points, indices 0 to
            ' NumL.
            For j = 1 To nInterSeg

                i1 = i1 + 1
                xPt1(i1) = xPt(i) + j * do0 * (xPt(i + 1) - xPt(i))
                yPt1(i1) = yPt(i) + j * do0 * (yPt(i + 1) - yPt(i))
                ' Yswap is cleared so that zero after DiamColor means no row was chosen; a result
                ' on row 0 is therefore treated the same way.
                Yswap = 0
                ' With nInterSeg = 4, the points of segment 1 at indices 6 to 9 get iRefPt 1 and
                ' iRefL1 5, the new index of that segment's start.
                iRefPt(i1) = i
                iRefL1(i1) = ux
                ' DiamColor may fill the colour arrays at index i1 and set Yswap. Only y is moved;
                ' x stays on the segment.
                DiamColor(xPt1(i1), yPt1(i1), i1)
                If Yswap <> 0 Then
                    yPt1(i1) = Yswap
                End If
            Next j
        Next i

        ' Appends the final original point xPt(NumL), which the segment loop never writes.
        i = NumL
        i1 = i1 + 1
        xPt1(i1) = xPt(i)
        yPt1(i1) = yPt(i)

        ' nTpts is the last index, not a count: NumL = 2 with nInterSeg = 4 gives nTpts = 10 and
        ' 11 points.
        nTpts = i1

        iRefL2(nTpts) = nTpts
        iRefL1(nTpts) = nTpts

        ' Working backward, each index takes the iRefL1 of its right neighbour when the two
        ' differ, otherwise it inherits the neighbour's iRefL2. A run of equal iRefL1 values
        ' therefore shares one iRefL2. In the example, indices 6 to 9 (iRefL1 5) get 10 from the
        ' sentinel.
        For i = nTpts - 1 To 1 Step -1

            If iRefL1(i) <> iRefL1(i + 1) Then iRefL2(i) = iRefL1(i + 1) Else iRefL2(i) = iRefL2(i + 1)
        Next i
        ' The loop stops at index 1, so index 0 copies it.
        iRefL2(0) = iRefL2(1)
L0:


    End Sub

    Sub DiamColor(ByRef Xd As Integer, ByRef Yd As Integer, ByRef iD As Integer)


        ' Works on a copy of PicMain.BackgroundImage that is released at L1 on both normal and
        ' error exit.
        Dim bmp1 As New System.Drawing.Bitmap(PicMain.BackgroundImage)
        On Error GoTo L1

        Dim myColor As System.Drawing.Color
        Dim i, nMx, ic, VedeB, VedeV, VedeR As Integer
        Dim uxx, nMn As Integer
        Dim uyy2 As Integer

        Dim hiu As Short

        nMx = 0
        ic = 0

        ' hiu is the half-height of the probed strip. The conversion to Short rounds half to even,
        ' so a height of 7 gives 4.
        hiu = VOLET.rect.Height / 2

        Dim xp1, yp1 As Integer

        ' The reference pixel lies hiu rows above Yd and is scaled by ScaleW/ScaleH into bitmap
        ' pixel coordinates.
        xp1 = Xd
        yp1 = Yd - hiu
        xp1 = xp1 * ScaleW
        yp1 = yp1 * ScaleH
        Bm2.GetPixel(xp1, yp1)
        myColor = bmp1.GetPixel(xp1, yp1)
        VedeB = myColor.B
        VedeV = myColor.G
        VedeR = myColor.R

        ' Picks the reference pixel's strongest channel: ic 1 is red, 2 green, 3 blue. Ties go to
        ' red, and green wins over an equal blue. For example, R 200, G 50, B 30 gives ic 1 and
        ' nMx 200.
        If VedeB > VedeV Then
            If VedeB > VedeR Then
                nMx = VedeB
                ic = 3
            Else
                nMx = VedeR
                ic = 1
            End If
        Else
            If VedeV > VedeR Then
                nMx = VedeV
                ic = 2
            Else
                nMx = VedeR
                ic = 1
            End If
        End If

        ' uxx holds the best difference found so far. Because the comparison is strict, a row
        ' equal to the reference is never taken and the first of several equal-best rows wins. If
        ' no row differs, nothing is stored and Yswap keeps the caller's value. In the example, a
        ' row with R 40 scores 160.
        uxx = 0
        uyy2 = 2 * hiu - 1
        ' Scans 2*hiu-1 rows below the reference row; with hiu = 3 that is rows Yd-2 to Yd+2.
        ' A row outside the bitmap ends the probe at L1, keeping whatever was already stored.
        For i = 1 To uyy2
            xp1 = Xd
            yp1 = Yd - hiu + i
            xp1 = xp1 * ScaleW
            yp1 = yp1 * ScaleH
            myColor = bmp1.GetPixel(xp1, yp1)
            VedeB = myColor.B
            VedeV = myColor.G
            VedeR = myColor.R
            Select Case ic
                Case 1
                    nMn = System.Math.Abs(nMx - VedeR)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        ' Yswap1 keeps the previously stored row, whether from this call or from
                        ' the caller, before Yswap is overwritten.
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

                Case 2
                    nMn = System.Math.Abs(nMx - VedeV)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

                Case 3
                    nMn = System.Math.Abs(nMx - VedeB)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

            End Select
        Next i
L1:
        bmp1.Dispose()
    End Sub
    Sub DiamColorRGB(ByRef Xd As Integer, ByRef Yd As Integer, ByRef iD As Integer, ByVal Pcolor As Color)

        ' Reads PicMain.Image rather than the background and seeks the row closest to Pcolor, not
        ' the one most different from the reference.
        Dim bmp1 As New System.Drawing.Bitmap(PicMain.Image)
        On Error GoTo L0
        Dim myColor As System.Drawing.Color
        Dim i As Integer
        Dim uxx2, uyy5, uyy6 As Integer
        Dim NmB, NmV, NmR As Integer
        Dim uyy2 As Integer

        Dim hiu As Short
        Dim xp1, yp1 As Integer

        hiu = VOLET.rect.Height / 2

        xp1 = Xd
        yp1 = Yd - hiu
        xp1 = xp1 * ScaleW
        yp1 = yp1 * ScaleH
        myColor = bmp1.GetPixel(xp1, yp1)

        ' Starting the bests at 256, above any channel difference (at most 255), makes the
        ' reference row Yd - hiu always taken on the first pass.
        uyy5 = 256
        uyy6 = 256
        uxx2 = 256

        NmB = System.Math.Abs(CInt(myColor.B) - Pcolor.B)
        NmV = System.Math.Abs(CInt(myColor.G) - Pcolor.G)
        NmR = System.Math.Abs(CInt(myColor.R) - Pcolor.R)

        uyy2 = 2 * hiu - 1
        ' Each pass tests the row read before it, so the last pass tests row Yd + hiu - 1 and
        ' only reads the row below, which is not taken.
        For i = 1 To uyy2 + 1
            ' A row replaces the best only if all three differences are strictly smaller. With
            ' best differences 10, 20, 30, a row at 5, 5, 30 is rejected.
            If (NmB < uyy5 And NmV < uyy6 And NmR < uxx2) Then
                uyy5 = NmB
                uyy6 = NmV
                uxx2 = NmR
                iRpt(iD) = myColor.R
                iGpt(iD) = myColor.G
                iBpt(iD) = myColor.B
                Yswap1 = Yswap
                Yswap = Yd - hiu + i - 1
            End If
            xp1 = Xd
            yp1 = Yd - hiu + i
            xp1 = xp1 * ScaleW
            yp1 = yp1 * ScaleH
            myColor = bmp1.GetPixel(xp1, yp1)

            NmB = System.Math.Abs(CInt(myColor.B) - Pcolor.B)
            NmV = System.Math.Abs(CInt(myColor.G) - Pcolor.G)
            NmR = System.Math.Abs(CInt(myColor.R) - Pcolor.R)


        Next i
L0:
        bmp1.Dispose()
    End Sub

    Sub DiamColorBox(ByRef Xd As Integer, ByRef Yd As Integer, ByRef iD As Integer, ByVal jh As Integer)


        ' Works like DiamColor but takes its half-height from jh. Only the reference pixel is
        ' clamped at 0; scanned rows are not, so a row outside the bitmap still ends the probe at
        ' L2.
        Dim bmp1 As New System.Drawing.Bitmap(PicMain.BackgroundImage)
        On Error GoTo L2
        Dim myColor As System.Drawing.Color
        Dim i, nMx, ic, VedeB, VedeV, VedeR As Integer
        Dim uxx, nMn As Integer
        Dim uyy2 As Integer

        Dim hiu As Integer
        Dim xp1, yp1 As Integer

        nMx = 0
        ic = 0

        hiu = jh

        xp1 = Xd
        yp1 = Yd - hiu
        xp1 = xp1 * ScaleW
        yp1 = yp1 * ScaleH
        If yp1 < 0 Then yp1 = 0
        If xp1 < 0 Then xp1 = 0
        myColor = bmp1.GetPixel(xp1, yp1)
        VedeB = myColor.B
        VedeV = myColor.G
        VedeR = myColor.R

        If VedeB > VedeV Then
            If VedeB > VedeR Then
                nMx = VedeB
                ic = 3
            Else
                nMx = VedeR
                ic = 1
            End If
        Else
            If VedeV > VedeR Then
                nMx = VedeV
                ic = 2
            Else
                nMx = VedeR
                ic = 1
            End If
        End If

        uxx = 0
        uyy2 = 2 * hiu - 1
        For i = 1 To uyy2
            xp1 = Xd
            yp1 = Yd - hiu + i
            xp1 = xp1 * ScaleW
            yp1 = yp1 * ScaleH

            myColor = bmp1.GetPixel(xp1, yp1)
            VedeB = myColor.B
            VedeV = myColor.G
            VedeR = myColor.R
            Select Case ic
                Case 1
                    nMn = System.Math.Abs(nMx - VedeR)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

                Case 2
                    nMn = System.Math.Abs(nMx - VedeV)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

                Case 3
                    nMn = System.Math.Abs(nMx - VedeB)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

            End Select
        Next i
L2:
        bmp1.Dispose()

    End Sub
    Sub DiamColorBox2(ByRef Xd As Integer, ByRef Yd As Integer, ByRef iD As Integer, ByVal jh As Integer, ByVal iTpClr As Integer)


        ' Reads PicMain.Image. The caller's iTpClr (1 red, 2 green, 3 blue) picks the compared
        ' channel, which is measured against nMx, the value of the reference's strongest channel.
        ' With a reference of R 200, G 50, B 30 and iTpClr 2, a row with G 60 scores 140. Any
        ' iTpClr outside 1 to 3 stores nothing.
        Dim bmp1 As New System.Drawing.Bitmap(PicMain.Image)
        On Error GoTo L2
        Dim myColor As System.Drawing.Color
        Dim i, nMx, ic, VedeB, VedeV, VedeR As Integer
        Dim uxx, nMn As Integer
        Dim uyy2 As Integer

        Dim hiu As Integer
        Dim xp1, yp1 As Integer

        nMx = 0
        ic = 0

        hiu = jh

        xp1 = Xd
        yp1 = Yd - hiu
        xp1 = xp1 * ScaleW
        yp1 = yp1 * ScaleH
        If yp1 < 0 Then yp1 = 0
        If xp1 < 0 Then xp1 = 0
        myColor = bmp1.GetPixel(xp1, yp1)
        VedeB = myColor.B
        VedeV = myColor.G
        VedeR = myColor.R

        If VedeB > VedeV Then
            If VedeB > VedeR Then
                nMx = VedeB
                ic = 3
            Else
                nMx = VedeR
                ic = 1
            End If
        Else
            If VedeV > VedeR Then
                nMx = VedeV
                ic = 2
            Else
                nMx = VedeR
                ic = 1
            End If
        End If

        uxx = 0
        uyy2 = 2 * hiu - 1
        VedeB = 256
        VedeV = 256
        VedeR = 256

        For i = 1 To uyy2

            xp1 = Xd
            yp1 = Yd - hiu + i
            xp1 = xp1 * ScaleW
            yp1 = yp1 * ScaleH
            myColor = bmp1.GetPixel(xp1, yp1)
            VedeB = myColor.B
            VedeV = myColor.G
            VedeR = myColor.R
            Select Case iTpClr
                Case 1
                    nMn = System.Math.Abs(nMx - VedeR)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

                Case 2
                    nMn = System.Math.Abs(nMx - VedeV)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

                Case 3
                    nMn = System.Math.Abs(nMx - VedeB)
                    If nMn > uxx Then
                        uxx = nMn
                        iRpt(iD) = VedeR
                        iGpt(iD) = VedeV
                        iBpt(iD) = VedeB
                        Yswap1 = Yswap
                        Yswap = Yd - hiu + i
                    End If

            End Select
        Next i
L2:
        bmp1.Dispose()

    End Sub


End Class
