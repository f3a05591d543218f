' Digitizes a curve on the PicMain picture box and converts the picked screen points into physical
' coordinates. The mouse handlers share integer flags (iEtape1, iRechelle, iLigne/iLigne1/iLigne2,
' iLigneC/iLigneC1/iLigneC2, iPCorr1) that decide whether a click calibrates the scale, adds a
' polyline vertex, or selects and drags an existing point. The fourth calibration click calls
' RotEchelle, which copies xPt1/yPt1 into xPt2/yPt2 and stores the reference pixels. EchPhys1 must
' run after that: it maps those points linearly onto the typed physical values, sets the plot
' bounds and writes one line per point to sFile. The DrawiT routines then draw the axes and the
' curve from those bounds.
Partial Friend Class frmMain9
	Inherits System.Windows.Forms.Form


    ' essai d'ajuster les deux systémes
    Public Sub EchPhys1(ByVal S1 As Single, ByVal S2 As Single, ByVal S3 As Single, ByVal S4 As Single, ByVal s5 As Single, ByVal s6 As Single, ByVal s7 As Single, ByVal s8 As Single)
        DataSave()

        ' Of the eight values, only S1, S3, s6 and s8 enter the mapping below; the other four are
        ' only stored.
        x2EchX1 = S1
        y2EchX1 = S2
        x2EchX2 = S3
        y2EchX2 = S4

        x2EchY1 = s5
        y2EchY1 = s6
        x2EchY2 = s7
        y2EchY2 = s8


        CurrentDir = CurDir() ' récupère le répertoire d'origine.
        ' ReDim without Preserve discards earlier results and gives both arrays nTpts+1 slots, one
        ' per digitized point.
        ReDim xPt3(nTpts), yPt3(nTpts)
        yMinim = 0
        yMaxim = 0
        xMinim = 0
        xMaxim = 0
        For i = 0 To nTpts
            ' Linear interpolation between the two X reference clicks. For example, with reference
            ' pixels 100 and 300 mapped to 0 and 10, a point at pixel 200 gives 0 + (100*10)/200 =
            ' 5. The two reference pixels must differ, or the divisor is zero.
            xPt3(i) = x2EchX1 + ((xPt2(i) - x1EchX1) * (x2EchX2 - x2EchX1)) / (x1EchX2 - x1EchX1)
            yPt3(i) = y2EchY1 + ((yPt2(i) - y1EchY1) * (y2EchY2 - y2EchY1)) / (y1EchY2 - y1EchY1)
            ' xMaxim and yMaxim hold the largest magnitude, not the largest signed value, so a
            ' value of -9 among 3s gives 9. The Else branches do nothing.
            If System.Math.Abs(xPt3(i)) > xMaxim Then xMaxim = System.Math.Abs(xPt3(i)) Else xMaxim = xMaxim
            If System.Math.Abs(yPt3(i)) > yMaxim Then yMaxim = System.Math.Abs(yPt3(i)) Else yMaxim = yMaxim
        Next i
        ' The minimum search starts from the maximum magnitude, so any smaller value replaces it.
        xMinim = xMaxim
        yMinim = yMaxim

        For i = 0 To nTpts
            If xPt3(i) < xMinim Then xMinim = xPt3(i)
            If yPt3(i) < yMinim Then yMinim = yPt3(i)
        Next i
        ' Pads the lower bound by 10% of the range. For example, values from 2 to 8 give xMinim =
        ' 2 - 0.6 = 1.4; the upper bound gets no padding.
        xMinim = xMinim - 0.1 * (xMaxim - xMinim)
        yMinim = yMinim - 0.1 * (yMaxim - yMinim)


        For i = 0 To nTpts
            Dim sFi5 As String
            ' Str puts a leading space before non-negative numbers, so each line reads like " 1.5
            ' 2".
            sFi5 = Str(xPt3(i)) & " " & Str(yPt3(i))
            'suppression du fichier TXT existant
            On Error GoTo 10
10:         FileOpen(3, "ResPhys02.TXT", OpenMode.Output)
            If Not (Err.Number <> 0) Then
                FileClose(3)
                Kill("ResPhys02.TXT")
            Else
                Err.Clear()
            End If
            ' The first point truncates sFile and later points append to it, reopening the file
            ' each time, so sFile ends with nTpts+1 lines.
            If i = 0 Then
                FileOpen(2, sFile, OpenMode.Output)
                PrintLine(2, sFi5)
                FileClose(2)
            Else
                FileOpen(2, sFile, OpenMode.Append)
                PrintLine(2, sFi5)
                FileClose(2)
            End If

        Next i
        If iEcho = 1 Then MsgBox("La Numérisation est fini avec succès vous pouvez enrigestrer les données dans un fichier..merci à bientôt")
        ' Swaps the VOLET button image and disables it once the conversion has finished.
        VOLET.Image5B.Image = ABB.ImageABr.Image
        VOLET.Image5B.Enabled = False


    End Sub


    ''' <summary>
    ''' A double-click ends the current mode. A point under correction (state 13) moves to state 15
    ''' and the curve is redrawn. Line and curve modes are paused through iLigne2 and iLigneC2,
    ''' which the next MouseDown turns back into the active flags.
    ''' </summary>
    Private Sub PicMain_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim grPic As System.Drawing.Graphics = PicMain.CreateGraphics

        iDBLCLK = 1
        If iPCorr1 = 13 Then
            iPCorr1 = 15
            grPic.Clear(PicMain.BackColor)
            'vide écran puis retracage du dernier dessin voir image de base
            TestXY2()
        End If
        If iLigne = 1 Then
            iLigne = 0
            iLigne2 = 1
        End If
        If iLigneC = 1 Then
            iLigneC = 0
            iLigneC2 = 1
            iLigneC1 = 1
            'marquer de points d'inflexion modifiables
            Yswap = 0
            ' DiamColor may set Yswap; a nonzero value replaces the y of the last dragged point,
            ' and zero leaves it unchanged.
            DiamColor(xMouve, yMouve, iMouve) 'changes colors point modifiables
            If Yswap <> 0 Then yPt(iMouve) = Yswap
        End If


    End Sub
    ''' <summary>
    ''' Joins consecutive xPt1/yPt1 points with segments and circles points 0 to nTpts-1 with
    ''' 6-pixel circles, so the last point gets no circle.
    ''' </summary>
    Sub TestXY2()
        For i = 0 To nTpts - 1
            DrawLine1(Pens.DarkBlue, xPt1(i), yPt1(i), xPt1(i + 1), yPt1(i + 1))
            DrawEllips(Pens.DarkBlue, xPt1(i) - 3, yPt1(i) - 3, 6, 6)
        Next i

    End Sub

    Private Sub PicMain_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim grPic As System.Drawing.Graphics = PicMain.CreateGraphics
        'activation du point d'enntrer faire i + 1

        If iEtape1 = 1 Then

            'rechercher un point de correction
            If iPCorr = 9 And iPCorr1 = 15 Then TrouvePoint(eventArgs.X, eventArgs.Y) : GoTo 40

            ' Rechercher un paltes-formes
            If iPCorr1 = 11 Then
            End If
40:
            ' display echelle
            If iRechelle > 0 Then
                ' Calibration takes four clicks, recorded in order as X1, X2, Y1 and Y2. Each
                ' click draws a marker and advances iRechelle.
                Select Case iRechelle
                    Case 1
                        xEchX1 = eventArgs.X
                        yEchX1 = eventArgs.Y
                        grPic.DrawEllipse(Pens.Crimson, eventArgs.X - 3, eventArgs.Y - 3, 6, 6)
                        grPic.DrawEllipse(Pens.BlueViolet, eventArgs.X - 5, eventArgs.Y - 5, 10, 10)
                        grPic.DrawLine(Pens.Brown, eventArgs.X, eventArgs.Y - 5, eventArgs.X, eventArgs.Y + 5)
                        grPic.DrawLine(Pens.Brown, eventArgs.X - 5, eventArgs.Y, eventArgs.X + 5, eventArgs.Y)
                        iRechelle = iRechelle + 1
                        Cursor = System.Windows.Forms.Cursors.Cross
                    Case 2
                        xEchX2 = eventArgs.X
                        yEchX2 = eventArgs.Y
                        grPic.DrawEllipse(Pens.Crimson, eventArgs.X - 3, eventArgs.Y - 3, 6, 6)
                        grPic.DrawEllipse(Pens.BlueViolet, eventArgs.X - 5, eventArgs.Y - 5, 10, 10)
                        grPic.DrawLine(Pens.Brown, eventArgs.X, eventArgs.Y - 5, eventArgs.X, eventArgs.Y + 5)
                        grPic.DrawLine(Pens.Brown, eventArgs.X - 5, eventArgs.Y, eventArgs.X + 5, eventArgs.Y)
                        iRechelle = iRechelle + 1
                        Cursor = System.Windows.Forms.Cursors.Cross
                    Case 3
                        xEchY1 = eventArgs.X
                        yEchY1 = eventArgs.Y
                        grPic.DrawEllipse(Pens.Crimson, eventArgs.X - 3, eventArgs.Y - 3, 6, 6)
                        grPic.DrawEllipse(Pens.BlueViolet, eventArgs.X - 5, eventArgs.Y - 5, 10, 10)
                        grPic.DrawLine(Pens.Brown, eventArgs.X, eventArgs.Y - 5, eventArgs.X, eventArgs.Y + 5)
                        grPic.DrawLine(Pens.Brown, eventArgs.X - 5, eventArgs.Y, eventArgs.X + 5, eventArgs.Y)
                        iRechelle = iRechelle + 1
                        Cursor = System.Windows.Forms.Cursors.Cross

                    Case 4
                        xEchY2 = eventArgs.X
                        yEchY2 = eventArgs.Y
                        grPic.DrawEllipse(Pens.Crimson, eventArgs.X - 3, eventArgs.Y - 3, 6, 6)
                        grPic.DrawEllipse(Pens.BlueViolet, eventArgs.X - 5, eventArgs.Y - 5, 10, 10)
                        grPic.DrawLine(Pens.Brown, eventArgs.X, eventArgs.Y - 5, eventArgs.X, eventArgs.Y + 5)
                        grPic.DrawLine(Pens.Brown, eventArgs.X - 5, eventArgs.Y, eventArgs.X + 5, eventArgs.Y)
                        ' Only after the fourth click are the reference pixels copied for
                        ' EchPhys1, and iRechelle returns to 0 to end calibration.
                        RotEchelle()
                        If iEcho = 1 Then MsgBox("Echelle Réglé et tous les points sont entrer avec succés")
                        iRechelle = 0
                        Cursor = System.Windows.Forms.Cursors.Default
                End Select

            End If


            'marquer le premier point de départ
            If iLigneC2 = 1 Then
                ' The first click after a double-click reactivates curve mode.
                iLigneC = 1
                iLigneC2 = 0
            End If
            'iligneC pour l'étape de dessin des courbes alors on
            ' rettien le dernièrre point
            If iLigneC = 1 Then
                Xposed = eventArgs.X
                yposed = eventArgs.Y

                ' iLigneC1 is set only by a double-click, so only that first click picks which
                ' vertex to drag. Clearing it lets MouseMove start dragging.
                If iLigneC1 = 1 Then
                    FindIpoint(Xposed, yposed)
                    iLigneC1 = 0
                End If


            End If
        End If

        If iLigne2 = 1 Then
            iLigne = 1
            iLigne2 = 0
        End If
        If iLigne = 1 Then

            Xposed = eventArgs.X
            yposed = eventArgs.Y
            ' MouseUp and MouseMove set iLigne1, so a click normally appends a new vertex. If
            ' iLigne1 is still 0, the click overwrites the vertex at NumL instead.
            If iLigne1 = 1 Then
                NumL = NumL + 1
                iLigne1 = 0
            End If
            xPt(NumL) = Xposed
            yPt(NumL) = yposed

            grPic.DrawRectangle(Pens.Blue, Xposed - 5, yposed - 5, 10, 10)
            ' piont d'inflixion
            grPic.DrawLine(Pens.Violet, Xposed - 5, yposed, Xposed + 5, yposed)
            grPic.DrawLine(Pens.Violet, Xposed, yposed - 5, Xposed, yposed + 5)
            ' Joins the new vertex to the previous one; the first vertex (NumL = 0) has nothing to
            ' join.
            If NumL > 0 Then grPic.DrawLine(Pens.Violet, xPt(NumL), yPt(NumL), xPt(NumL - 1), yPt(NumL - 1))

            'marquer les points d'inflexion 1==>modifiable return point
            Yswap = 0
            ' DiamColor may return a corrected y in Yswap for the vertex just placed.
            DiamColor(Xposed, yposed, NumL)
            If Yswap <> 0 Then yPt(NumL) = Yswap

        End If

        grPic.Dispose()
    End Sub
    ''' <summary>
    ''' Selects the first point, in index order, that lies in a 20x20 box around the click. The box
    ''' is closed on the low side and open on the high side: for a click at (100,50), a point at
    ''' (109,41) matches but (110,50) does not. A match sets iCpoint and state 13; with no match,
    ''' the state is unchanged.
    ''' </summary>
    Sub TrouvePoint(ByRef xpN As Single, ByRef ypN As Single)
        ' On any error, such as an index past the arrays, the search ends silently.
        On Error GoTo 20 'En cas d'erreur

        Dim x11 As Single
        Dim x22 As Single
        Dim y11 As Single
        Dim y22 As Single
        x11 = xpN - 10
        x22 = xpN + 10
        y22 = ypN + 10
        y11 = ypN - 10
        'recherche de x0,y0 parmi tous les points affichés

        For i = 0 To nTpts
            If xPt1(i) >= x11 And xPt1(i) < x22 And yPt1(i) >= y11 And yPt1(i) < y22 Then
                Cursor = System.Windows.Forms.Cursors.Cross
                iCpoint = i
                iPCorr1 = 13
                Exit For
            End If
        Next i

20:
    End Sub

    ''' <summary>
    ''' Uses a closed ±5-pixel box over indices 0 to NumL+1 and stores the hit index minus one.
    ''' MouseMove adds the one back, so a hit on vertex 0 gives -1 and then drags vertex 0. With no
    ''' hit, iNumPoint keeps its previous value.
    ''' </summary>
    Sub FindIpoint(ByRef Xip As Short, ByRef Yip As Short)
        For i = 0 To NumL + 1
            If Xip >= xPt(i) - 5 And Xip <= xPt(i) + 5 And _
            Yip >= yPt(i) - 5 And Yip <= yPt(i) + 5 Then
                iNumPoint = i - 1
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' The rotation coefficients describe a zero angle (cos = 1, sin = 0), so xPt2/yPt2 come out
    ''' equal to xPt1/yPt1. The general form is x' = x*AxR + y*BxR.
    ''' </summary>
    Sub RotEchelle()
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' rotation des points 
        AxR = 1 'cos(teta)
        BxR = 0 'sin(teta)
        AyR = 0
        ByR = 1
        For i = 0 To nTpts
            xPt2(i) = xPt1(i) * AxR + yPt1(i) * BxR
            yPt2(i) = yPt1(i) * ByR + xPt1(i) * AyR
        Next i
        ' These are the reference pixels that EchPhys1 maps from; they are taken only here.
        x1EchX1 = xEchX1
        y1EchX1 = yEchX1
        x1EchX2 = xEchX2
        y1EchX2 = yEchX2
        x1EchY1 = xEchY1
        y1EchY1 = yEchY1
        x1EchY2 = xEchY2
        y1EchY2 = yEchY2
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves a point while the mouse moves. In correction state 13, the selected point follows the
    ''' cursor. In curve mode, once a vertex has been picked, the vertex chosen by FindIpoint
    ''' follows it.
    ''' </summary>
    Private Sub PicMain_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        'deplacement des points
        If iEtape1 = 1 Then 'ettape

            If iPCorr1 = 13 Then
                'deplacer le point modifier
                xPt1(iCpoint) = eventArgs.X
                yPt1(iCpoint) = eventArgs.Y
                ReTracePART3()
                'point de depart retour icone circulaire à renvoyer
                RecHing1(1).Left = xPt1(i) - RecHing1(1).Width / 2
                RecHing1(1).Top = yPt1(i) - RecHing1(1).Height / 2
            End If
            'dessin de étapes successives
            If iLigneC = 1 And iLigneC1 = 0 Then
                ReTrace()

                Cursor = System.Windows.Forms.Cursors.Cross
                Xposed = eventArgs.X
                yposed = eventArgs.Y
                i = iNumPoint

                ' An iNumPoint of NumL+1 drags vertex 0.
                If i = NumL + 1 Then
                    iMouve = 0
                    xMouve = eventArgs.X
                    yMouve = eventArgs.Y
                    xPt(0) = eventArgs.X
                    yPt(0) = eventArgs.Y
                Else
                    iMouve = i + 1
                    xMouve = eventArgs.X
                    yMouve = eventArgs.Y
                    xPt(i + 1) = eventArgs.X
                    yPt(i + 1) = eventArgs.Y
                End If

            End If
            'dessin de etapes successives
            If iLigne = 1 And Xposed > 0 Then
                iLigne1 = 1
                Cursor = System.Windows.Forms.Cursors.Cross

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the drag flags and sets iLigne1 so that the next click in line mode appends a vertex.
    ''' </summary>
    Private Sub PicMain_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        If iEtape1 = 1 Then
            iDplc1 = 0
            If Cursor Is System.Windows.Forms.Cursors.SizeAll Then
            End If
            iUp = 0
            iRb = 0

            ' Reads the bounds of the sending control through late binding and stores them as the
            ' frame limits Xdeb..Xfin and Ydeb..Yfin.
            If iCadre = 1 Then
                Xdeb = eventSender.Left
                Xfin = Xdeb + eventSender.Width
                Ydeb = eventSender.Top
                Yfin = Ydeb + eventSender.Height


                MsgBox("                                                                                  Fin de l'ettape (1)                                                                                                SI VOUS N'تTE PAS SATISFEZ VOUS POUVEZ REFAIRE CETTE DEMARCHE AVANT ALLER AUX ETTAPES SUIVANTES")
            End If
            iCadre = 0
            Xpos = 0

            iLigne1 = 1
        End If
    End Sub

    Public Sub CollerUneImage()

    End Sub

    ''' <summary>
    ''' Clears PicMain, sets VOLET.PicMain1's image as its background, then draws the axes and the
    ''' curve. The margins come from RCT(13) and RCT(14), less the offsets xE0C and yE0C; for
    ''' example, RCT(13).Left = 500 gives mgL = 300.
    ''' </summary>
    Public Sub DrawiT()
        Dim grPic As System.Drawing.Graphics = PicMain.CreateGraphics
        grPic.Clear(PicMain.BackColor) 'nettoyage du graphique
        PicMain.BackgroundImage = VOLET.PicMain1.Image

        ' Any error, including a margin that overflows Short, skips the drawing silently.
        On Error GoTo 20 'En cas d'erreur

        Dim mgL, mgH As Short
        Dim mgW, mgT As Short
        mgL = RCT(13).Left - 200   'coordonnés de fond Courbé
        mgW = RCT(13).Width - xE0C
        mgH = RCT(14).Height - yE0C
        mgT = RCT(13).Top - 10

        ' The axis ranges are the bounds computed in EchPhys1, so that conversion must run first
        ' for the axes to match the data.
        EchellesXY(xE0C, yE0C, mgL, mgT, 3, 9, 12, 20, 10, mgH, mgW, xMinim, xMaxim, yMinim, yMaxim, sXvariable, sYvariable)
        TraceCourb2DPicX(xE0C, yE0C, mgL, mgW, mgT, mgH, 7, Ipoints, iCpntsC, 10)

20:

    End Sub
    ''' <summary>
    ''' Draws the same axes and curve as DrawiT but without clearing or setting the background, so
    ''' it draws over what is already shown.
    ''' </summary>
    Public Sub DrawiTD()
        On Error GoTo 20 'En cas d'erreur

        Dim mgL, mgH As Short
        Dim mgW, mgT As Short
        mgL = RCT(13).Left - 200   'coordonnés de fond Courbé
        mgW = RCT(13).Width - xE0C
        mgH = RCT(14).Height - yE0C
        mgT = RCT(13).Top - 10

        EchellesXY(xE0C, yE0C, mgL, mgT, 3, 9, 12, 20, 10, mgH, mgW, xMinim, xMaxim, yMinim, yMaxim, sXvariable, sYvariable)
        TraceCourb2DPicX(xE0C, yE0C, mgL, mgW, mgT, mgH, 7, Ipoints, iCpntsC, 10)

20:
    End Sub

    ''' <summary>
    ''' Performs the same drawing as DrawiTD, with the same margins and arguments.
    ''' </summary>
    Public Sub DrawiT2()
        On Error GoTo 20 'En cas d'erreur

        Dim mgL, mgH As Short
        Dim mgW, mgT As Short
        mgL = RCT(13).Left - 200   'coordonnés de fond Courbé
        mgW = RCT(13).Width - xE0C
        mgH = RCT(14).Height - yE0C
        mgT = RCT(13).Top - 10

        EchellesXY(xE0C, yE0C, mgL, mgT, 3, 9, 12, 20, 10, mgH, mgW, xMinim, xMaxim, yMinim, yMaxim, sXvariable, sYvariable)
        TraceCourb2DPicX(xE0C, yE0C, mgL, mgW, mgT, mgH, 7, Ipoints, iCpntsC, 10)

20:
    End Sub

End Class
