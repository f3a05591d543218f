' Turns digitized curve points from picture pixels into physical values and helps place them on
' the image. Two column scans sample the loaded picture around a row and record the
' closest-matching pixel color and its row in shared arrays and swap fields. The EchPhys routines
' map the pixel point arrays onto physical axes through two reference pixels per axis and their
' physical values. They track a padded minimum and maximum, and write one "x y" line per point to
' a text file, truncating on the first point and appending after. The routines read and write
' form-wide fields, so calibration pixels and point counts must be set before a conversion runs.
Partial Class frmMain9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans column Xd from row Yd - jh downward and keeps the pixel whose two channels chosen by
    ''' iTpClr both differ from pColor by strictly less than the best so far: 1 compares blue and
    ''' green, 2 blue and red, 3 green and red, and any other value records nothing. A match writes
    ''' the pixel color into iRpt, iGpt, iBpt at iD and shifts the old Yswap into Yswap1. For
    ''' example, first differences B=40, G=30 are kept; a later B=35, G=50 is rejected because G is
    ''' not below 30.
    ''' </summary>
    Sub DiamColorBoxRGB(ByRef Xd As Integer, ByRef Yd As Integer, ByRef iD As Integer, ByVal jh As Integer, ByVal pColor As System.Drawing.Color, ByVal iTpClr As Integer)
        ' The bitmap is a copy of the shown picture; it is disposed at ErrorHandl, which the
        ' normal path also falls into.
        Dim pColore1 As Color, bmp1 As New Bitmap(PicMain.Image)
        On Error GoTo ErrorHandl
        'Look to the color of a certain coordinates on the bmp1 image
        Dim pColorB, pColorG, pColorR, iBc As Integer
        Dim pColorBmin, pColorGmin, pColorRmin As Integer
        Dim Mmin, minmin As Integer
        Dim Xdp, Ydp As Integer
        Xdp = Xd : Ydp = Yd - (jh)
        ' Coordinates are scaled by ScaleW and ScaleH to bitmap pixels; only this first read is
        ' clamped at zero.
        Xdp = Xdp * ScaleW : Ydp = Ydp * ScaleH
        If Ydp < 0 Then Ydp = 0
        If Xdp < 0 Then Xdp = 0
        pColore1 = bmp1.GetPixel(Xdp, Ydp)
        pColorB = Math.Abs(CInt(pColore1.B) - pColor.B) : pColorG = Math.Abs(CInt(pColore1.G) - pColor.G) : pColorR = Math.Abs(CInt(pColore1.R) - pColor.R)
        ' Starting each minimum at 256 makes the first tested pixel always accepted, since a
        ' channel difference is at most 255.
        pColorBmin = 256
        pColorGmin = 256
        pColorRmin = 256
        minmin = pColorBmin + pColorGmin + pColorRmin
        Mmin = pColorB + pColorG + pColorR
        ' Each pass tests the row read before it: for jh = 3 this is 6 passes, testing rows Yd - 3
        ' through Yd + 2.
        For iBc = 1 To 2 * jh
            Select Case iTpClr
                Case 1
                    If pColorB < pColorBmin And pColorG < pColorGmin Then
                        minmin = Mmin : pColorBmin = pColorB : pColorGmin = pColorG : pColorRmin = pColorR
                        iRpt(iD) = pColore1.R : iGpt(iD) = pColore1.G : iBpt(iD) = pColore1.B
                        ' Yswap stores the unscaled row of the pixel just tested, not the bitmap
                        ' row.
                        Yswap1 = Yswap : Yswap = Yd - (jh) + iBc - 1
                    End If
                Case 2
                    If pColorB < pColorBmin And pColorR < pColorRmin Then
                        minmin = Mmin : pColorBmin = pColorB : pColorGmin = pColorG : pColorRmin = pColorR
                        iRpt(iD) = pColore1.R : iGpt(iD) = pColore1.G : iBpt(iD) = pColore1.B
                        Yswap1 = Yswap : Yswap = Yd - (jh) + iBc - 1
                    End If
                Case 3
                    If pColorG < pColorGmin And pColorR < pColorRmin Then
                        minmin = Mmin : pColorBmin = pColorB : pColorGmin = pColorG : pColorRmin = pColorR
                        iRpt(iD) = pColore1.R : iGpt(iD) = pColore1.G : iBpt(iD) = pColore1.B
                        Yswap1 = Yswap : Yswap = Yd - (jh) + iBc - 1
                    End If
            End Select
            ' Later reads are not clamped, so a row or column outside the bitmap makes GetPixel
            ' throw and the scan ends at ErrorHandl with whatever was recorded so far.
            Xdp = Xd : Ydp = Yd - (jh) + iBc
            Xdp = Xdp * ScaleW : Ydp = Ydp * ScaleH
            pColore1 = bmp1.GetPixel(Xdp, Ydp)
            pColorB = Math.Abs(CInt(pColore1.B) - pColor.B) : pColorG = Math.Abs(CInt(pColore1.G) - pColor.G) : pColorR = Math.Abs(CInt(pColore1.R) - pColor.R)
            Mmin = pColorB + pColorG + pColorR
        Next
    ErrorHandl: bmp1.Dispose() : Exit Sub
    End Sub
    ''' <summary>
    ''' Same column scan as DiamColorBoxRGB, but the best pixel is the one with the smallest summed
    ''' difference |dR|+|dG|+|dB| to pColor. Since minmin starts at 768 and a sum is at most 765,
    ''' the first tested row is always taken. Example: sums 90, 60, 60 over three rows select the
    ''' second row.
    ''' </summary>
    Sub DiamColorBoxRGB1(ByRef Xd As Integer, ByRef Yd As Integer, ByRef iD As Integer, ByVal jh As Integer, ByVal pColor As System.Drawing.Color)
        Dim pColore1 As Color, bmp1 As New Bitmap(PicMain.Image)
        On Error GoTo ErrorHandl
        'Look to the color of a certain coordinates on the bmp1 image
        Dim pColorB, pColorG, pColorR, iBc As Integer
        Dim pColorBmin, pColorGmin, pColorRmin As Integer
        Dim Mmin, minmin As Integer
        Dim Xdp, Ydp As Integer
        Xdp = Xd : Ydp = Yd - (jh)
        Xdp = Xdp * ScaleW : Ydp = Ydp * ScaleH
        If Ydp < 0 Then Ydp = 0
        If Xdp < 0 Then Xdp = 0
        pColore1 = bmp1.GetPixel(Xdp, Ydp)
        pColorB = Math.Abs(CInt(pColore1.B) - pColor.B) : pColorG = Math.Abs(CInt(pColore1.G) - pColor.G) : pColorR = Math.Abs(CInt(pColore1.R) - pColor.R)
        pColorBmin = 256
        pColorGmin = 256
        pColorRmin = 256
        minmin = pColorBmin + pColorGmin + pColorRmin
        Mmin = pColorB + pColorG + pColorR
        For iBc = 1 To 2 * jh
            ' The strict comparison keeps the earlier row on a tie.
            If Mmin < minmin Then
                minmin = Mmin : pColorBmin = pColorB : pColorGmin = pColorG : pColorRmin = pColorR
                iRpt(iD) = pColore1.R : iGpt(iD) = pColore1.G : iBpt(iD) = pColore1.B
                Yswap1 = Yswap : Yswap = Yd - (jh) + iBc - 1
            End If
            Xdp = Xd : Ydp = Yd - (jh) + iBc
            Xdp = Xdp * ScaleW : Ydp = Ydp * ScaleH
            pColore1 = bmp1.GetPixel(Xdp, Ydp)
            pColorB = Math.Abs(CInt(pColore1.B) - pColor.B) : pColorG = Math.Abs(CInt(pColore1.G) - pColor.G) : pColorR = Math.Abs(CInt(pColore1.R) - pColor.R)
            Mmin = pColorB + pColorG + pColorR
        Next
    ErrorHandl: bmp1.Dispose() : Exit Sub
    End Sub

    ''' <summary>
    ''' Draws the traced polyline through xPt1/yPt1 in dark cyan, joining point i to i + 1 and
    ''' circling each starting point with a 6x6 ellipse centered on it, so the arrays need nTpts + 1
    ''' entries; then it resets the line-drawing flags.
    ''' </summary>
    Sub TestXY1()
        On Error GoTo ErrorHandl
        For i = 0 To nTpts - 1
            DrawLine1(Pens.DarkCyan, xPt1(i), yPt1(i), xPt1(i + 1), yPt1(i + 1))
            DrawEllips(Pens.DarkCyan, xPt1(i) - 3, yPt1(i) - 3, 6, 6)
        Next i
        iPCorr = 9 : iCpoint2 = 1 : iLigne = 0 : iLigne1 = 0 : iLigne2 = 0
ErrorHandl: Exit Sub
    End Sub

    Sub regEch()
        ' Clears the line flags, sets iRechelle to 1 and shows a cross cursor.
        iLigne = 0 : iLigne1 = 0 : iLigne2 = 0 : iLigneC = 0 : iRechelle = 1 : If iEcho = 1 Then
        End If : Me.Cursor = Cursors.Cross
    End Sub
    ''' <summary>
    ''' Converts each point from pixel to physical coordinates with a linear map per axis through
    ''' the reference pixels x1EchX1/x1EchX2 and y1EchY1/y1EchY2 and the physical values passed in.
    ''' For example, with x pixels 100 and 500 mapped to 0 and 10, pixel 300 gives 0 + (200 × 10) /
    ''' 400 = 5. Results go to xPt3/yPt3 and to ResPhys01.TXT, whose full path ends in sCDir1.
    ''' </summary>
    Public Sub EchPhys(ByVal S1 As Single, ByVal S2 As Single, ByVal S3 As Single, ByVal S4 As Single, ByVal s5 As Single, ByVal s6 As Single, ByVal s7 As Single, ByVal s8 As Single)
        On Error GoTo ErrorHandl
        x2EchX1 = S1 : y2EchX1 = S2 : x2EchX2 = S3 : y2EchX2 = S4
        x2EchY1 = s5 : y2EchY1 = s6 : x2EchY2 = s7 : y2EchY2 = s8
        ' CurDir is captured before the file work so the saved path matches the relative file
        ' names used below.
        CurrentDir = CurDir()
        yMinim = 0 : yMaxim = 0 : xMinim = 0 : xMaxim = 0
        'conversion des coordonnees pixel en coordonnees physiques
        For i = 0 To nTpts
            xPt3(i) = x2EchX1 + ((xPt2(i) - x1EchX1) * (x2EchX2 - x2EchX1)) / (x1EchX2 - x1EchX1)
            yPt3(i) = y2EchY1 + ((yPt2(i) - y1EchY1) * (y2EchY2 - y2EchY1)) / (y1EchY2 - y1EchY1)
            If Math.Abs(xPt3(i)) > xMaxim Then xMaxim = Math.Abs(xPt3(i))
            If Math.Abs(yPt3(i)) > yMaxim Then yMaxim = Math.Abs(yPt3(i))
        Next i
        ' Starting each minimum at the largest magnitude lets the second pass find the true
        ' minimum; it is then lowered by 10% of the span, e.g. min 2 and max 12 give 2 - 1 = 1.
        xMinim = xMaxim : yMinim = yMaxim
        For i = 0 To nTpts
            If xPt3(i) < xMinim Then xMinim = xPt3(i)
            If yPt3(i) < yMinim Then yMinim = yPt3(i)
        Next i
        xMinim = xMinim - 0.1 * (xMaxim - xMinim) : yMinim = yMinim - 0.1 * (yMaxim - yMinim)
        For i = 0 To nTpts
            Dim StrToSave As String = Str(xPt3(i)) & " " & Str(yPt3(i))
            On Error GoTo L11
' When the open succeeds, ResPhys02.TXT is closed and deleted at once, so it does not remain.
L11:        FileOpen(3, "ResPhys02.TXT", OpenMode.Output)
            If Err.Number <> 0 Then
                Err.Clear()
            Else : FileClose(3) : Kill("ResPhys02.TXT") : End If
            ' The first point opens with Output, truncating earlier results; later points append,
            ' closing after each line. Str puts a leading space before non-negative numbers, so 5
            ' and 2.5 give " 5  2.5".
            If i = 0 Then
                FileOpen(2, "ResPhys01.TXT", OpenMode.Output)
                PrintLine(2, StrToSave) : FileClose(2)
            Else : FileOpen(2, "ResPhys01.TXT", OpenMode.Append)
                PrintLine(2, StrToSave) : FileClose(2) : End If
        Next i
        If iEcho = 1 Then
            MsgBox("La numérisation de la courbe est fini avec succès....à bientôt ")
        End If
        TELSAZA.VOLET.Image5B.Image = TELSAZA.ABB.ImageABr.Image
        ' CurrentDir becomes the full path of the results file and is copied to sCDir1.
        TELSAZA.VOLET.Image5B.Enabled = False : CurrentDir = CurrentDir & "\" & "ResPhys01.TXT"
        sCDir1 = CurrentDir

ErrorHandl: Exit Sub
    End Sub
    ''' <summary>
    ''' Same conversion as EchPhys but from xPt2A/yPt2A and the x1AEch/y1AEch references, after
    ''' DataSave and Deformation, with the map precomputed as slope and offset. With references
    ''' 100→0 and 500→10, AxP = 10 / 400 = 0.025 and CxP = 0 - 100 × 0.025 = -2.5, so pixel 300 maps
    ''' to 5. Results go to sFile.
    ''' </summary>
    Public Sub EchPhys2A(ByVal S1 As Single, ByVal S2 As Single, ByVal S3 As Single, ByVal S4 As Single, ByVal s5 As Single, ByVal s6 As Single, ByVal s7 As Single, ByVal s8 As Single)
        DataSave()
        Deformation()
        x2EchX1 = S1 : y2EchX1 = S2 : x2EchX2 = S3 : y2EchX2 = S4
        x2EchY1 = s5 : y2EchY1 = s6 : x2EchY2 = s7 : y2EchY2 = s8
        CurrentDir = CurDir()
        yMinim = 0 : yMaxim = 0 : xMinim = 0 : xMaxim = 0
        'conversion des coordonnees pixel en coordonnees physiques
        AxP = (x2EchX2 - x2EchX1) / (x1AEchX2 - x1AEchX1)
        CxP = x2EchX1 - ((x1AEchX1 * (x2EchX2 - x2EchX1)) / (x1AEchX2 - x1AEchX1))
        AyP = (y2EchY2 - y2EchY1) / (y1AEchY2 - y1AEchY1)
        CyP = y2EchY1 - ((y1AEchY1 * (y2EchY2 - y2EchY1)) / (y1AEchY2 - y1AEchY1))
        iCoordPhys = 1
        For i = 0 To nTpts
            xPt3(i) = (xPt2A(i) * AxP) + CxP
            yPt3(i) = (yPt2A(i) * AyP) + CyP
            If Math.Abs(xPt3(i)) > xMaxim Then xMaxim = Math.Abs(xPt3(i))
            If Math.Abs(yPt3(i)) > yMaxim Then yMaxim = Math.Abs(yPt3(i))
        Next i
        xMinim = xMaxim : yMinim = yMaxim
        pointinfo.GroupBox3.Visible = True
        For i = 0 To nTpts
            If xPt3(i) < xMinim Then xMinim = xPt3(i)
            If yPt3(i) < yMinim Then yMinim = yPt3(i)
        Next i
        xMinim = xMinim - 0.1 * (xMaxim - xMinim) : yMinim = yMinim - 0.1 * (yMaxim - yMinim)
        For i = 0 To nTpts
            Dim StrToSave As String = Str(xPt3(i)) & " " & Str(yPt3(i))
            On Error GoTo L11
L11:        FileOpen(3, "ResPhys02.TXT", OpenMode.Output)
            If Err.Number <> 0 Then
                Err.Clear()
            Else : FileClose(3) : Kill("ResPhys02.TXT") : End If
            ' Str writes fractions without a leading zero; these replacements restore it. For x =
            ' 0.25 and y = -0.5 the line " .25 -.5" becomes " .25 -0.5" and then "0.25 -0.5"; for
            ' a positive y fraction the second replacement eats one of the two separating spaces,
            ' leaving one.
            StrToSave = Replace(StrToSave, "-.", "-0.", 1, -1)
            StrToSave = Replace(StrToSave, " .", "0.", 1, -1)
            If i = 0 Then
                ' The first point truncates sFile; later points append.
                FileOpen(2, sFile, OpenMode.Output)
                PrintLine(2, StrToSave)
                FileClose(2)
            Else
                FileOpen(2, sFile, OpenMode.Append)
                PrintLine(2, StrToSave)
                FileClose(2)
            End If
        Next i
        If iEcho = 1 Then
            MsgBox(sMsgFin)
        End If
        TELSAZA.VOLET.Image5B.Image = TELSAZA.ABB.ImageABr.Image
        TELSAZA.VOLET._LB_4.Enabled = False : TELSAZA.VOLET.Image5B.Enabled = False
        ' In a single-line If both statements depend on the test, so pointinfo is shown only once
        ' while bPointInfoShow stays True.
        ABB.Lguid.Text = sHelp9 : If bPointInfoShow = False Then bPointInfoShow = True : pointinfo.Show()
    End Sub
    ''' <summary>
    ''' Same as EchPhys with xPt2/yPt2 and x1Ech/y1Ech, except DataSave runs first, before the error
    ''' handler is set, results go to sFile with leading zeros restored as in EchPhys2A, and DrawiT1
    ''' runs at the end.
    ''' </summary>
    Public Sub EchPhys2(ByVal S1 As Single, ByVal S2 As Single, ByVal S3 As Single, ByVal S4 As Single, ByVal s5 As Single, ByVal s6 As Single, ByVal s7 As Single, ByVal s8 As Single)
        DataSave()
        On Error GoTo ErrorHandl
        x2EchX1 = S1 : y2EchX1 = S2 : x2EchX2 = S3 : y2EchX2 = S4
        x2EchY1 = s5 : y2EchY1 = s6 : x2EchY2 = s7 : y2EchY2 = s8
        CurrentDir = CurDir()
        yMinim = 0 : yMaxim = 0 : xMinim = 0 : xMaxim = 0
        'conversion des coordonnees pixel en coordonnees physiques
        For i = 0 To nTpts
            xPt3(i) = x2EchX1 + ((xPt2(i) - x1EchX1) * (x2EchX2 - x2EchX1)) / (x1EchX2 - x1EchX1)
            yPt3(i) = y2EchY1 + ((yPt2(i) - y1EchY1) * (y2EchY2 - y2EchY1)) / (y1EchY2 - y1EchY1)
            If Math.Abs(xPt3(i)) > xMaxim Then xMaxim = Math.Abs(xPt3(i))
            If Math.Abs(yPt3(i)) > yMaxim Then yMaxim = Math.Abs(yPt3(i))
        Next i
        xMinim = xMaxim : yMinim = yMaxim
        For i = 0 To nTpts
            If xPt3(i) < xMinim Then xMinim = xPt3(i)
            If yPt3(i) < yMinim Then yMinim = yPt3(i)
        Next i
        xMinim = xMinim - 0.1 * (xMaxim - xMinim) : yMinim = yMinim - 0.1 * (yMaxim - yMinim)
        For i = 0 To nTpts
            Dim StrToSave As String = Str(xPt3(i)) & " " & Str(yPt3(i))
            On Error GoTo L11
L11:        FileOpen(3, "ResPhys02.TXT", OpenMode.Output)
            If Err.Number <> 0 Then
                Err.Clear()
            Else : FileClose(3) : Kill("ResPhys02.TXT") : End If
            StrToSave = Replace(StrToSave, "-.", "-0.", 1, -1)
            StrToSave = Replace(StrToSave, " .", "0.", 1, -1)
            If i = 0 Then
                FileOpen(2, sFile, OpenMode.Output)
                PrintLine(2, StrToSave)
                FileClose(2)
            Else
                FileOpen(2, sFile, OpenMode.Append)
                PrintLine(2, StrToSave)
                FileClose(2)
            End If
        Next i
        If iEcho = 1 Then
            MsgBox("Terminer avec succès ")
        End If
        TELSAZA.VOLET.Image5B.Image = TELSAZA.ABB.ImageABr.Image
        TELSAZA.VOLET._LB_4.Enabled = False : TELSAZA.VOLET.Image5B.Enabled = False
        ' DrawiT1 runs only after every line is written; an earlier error skips it through
        ' ErrorHandl.
        DrawiT1() : Exit Sub

ErrorHandl: Exit Sub
    End Sub

End Class
