' Handles mouse input on PicMain for manual curve editing and for a rectangle-based smoothing
' mode, and holds the smoothing routines, clipboard image pasting and the save-dialog setup. While
' a smoothing drag is in progress, MouseMove resizes four labels into a rectangle between the
' anchor (xDLiss, yDLiss) and the pointer. MouseUp then clears the step flags, runs LissageBox1 on
' the points inside that rectangle and redraws. All state lives in shared form fields: iLissage
' turns the mode on (Button2_Click sets it), iLissage1 marks an active drag, and iLissage2 asks
' for one ReTracePART3 redraw. Lissage and LissageBox replace outlying y values in yPt1 with the
' mean of their neighbours.
Option Explicit On
Partial Class frmMain9
    Inherits System.Windows.Forms.Form

    'iLissage1 = Coordonnées(X,Y)
    'iLissage2 = Clique

    '.................Variables ayant trait au tracé manuel de la courbe........................

    'nTpts point total qui doit être égale au point saisie via le PictureBox1
    'pour définir leur valeur correspondantes en Hauteur et en Largeur respectivement

    ''''''''''''''''DECLARATION DU MODULE DE SAISIE MANUELE DES POINTï¿½S'''''''''''''

    Private Sub PicMain_MouseMove1(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles PicMain.MouseMove
        ' When iCoordPhys is 1, the pointer only goes to ToPhys, and none of the editing or
        ' rectangle logic below runs.
        If iCoordPhys = 1 Then
            ToPhys(EventArgs.X, EventArgs.Y)
        Else
            ' Every drawing and rectangle update below needs iEtape1 = 1; any other value leaves
            ' the handler at once.
            If iEtape1 <> 1 Then Exit Sub
            If iMouveRect = 1 Then
            End If
            If iCasRect = 4 Then
                BougeE(EventArgs.X - Xposed)
            End If
            If iEtape1 = 1 Then
                If iLigne = 1 And iLigne1 = 1 Then
                    DrawLine2(Pens.Brown, Xposed, yposed, EventArgs.X, EventArgs.Y)
                End If
                ' With iPCorr1 = 13 and smoothing off, point iCpoint follows the pointer. The
                ' marker RecHing1(1) is then centred on point i, where i is the shared form field
                ' and not iCpoint.
                If iPCorr1 = 13 And iLissage <> 1 Then
                    xPt1(iCpoint) = EventArgs.X
                    yPt1(iCpoint) = EventArgs.Y
                    ReTracePART3()
                    RecHing1(1).Left = xPt1(i) - (RecHing1(1).Width / 2)
                    RecHing1(1).Top = yPt1(i) - (RecHing1(1).Height / 2)
                End If
                ' The rubber-band target is the slot after iNumPoint, wrapping to slot 0. For
                ' example, with NumL = 5, iNumPoint = 6 writes xPt(0) and sets iMouve = 0, while
                ' iNumPoint = 3 writes xPt(4) and sets iMouve = 4.
                If iLigneC = 1 And iLigneC1 = 0 Then
                    ReTrace()
                    Me.Cursor = System.Windows.Forms.Cursors.Cross
                    Xposed = EventArgs.X
                    yposed = EventArgs.Y
                    i = iNumPoint
                    If i = NumL + 1 Then
                        iMouve = 0
                        xMouve = EventArgs.X
                        yMouve = EventArgs.Y
                        xPt(0) = EventArgs.X : yPt(0) = EventArgs.Y
                    Else
                        iMouve = i + 1
                        xMouve = EventArgs.X
                        yMouve = EventArgs.Y
                        xPt(i + 1) = EventArgs.X
                        yPt(i + 1) = EventArgs.Y
                    End If
                End If
                If iLigne = 1 And Xposed > 0 Then
                    iLigne1 = 1 : Me.Cursor = System.Windows.Forms.Cursors.Cross
                End If
            End If
            ' A zero anchor coordinate skips that axis. The left edges take the smaller x and the
            ' widths take the distance, so dragging either way gives a positive size. With xDLiss
            ' = 40 and pointer x = 100, the edges sit at PicMain.Left + 40 and + 100 with width
            ' 60. With pointer x = 10, they sit at + 10 and + 40 with width 30.
            If iLissage = 1 And iLissage1 = 1 Then
                If xDLiss > 0 Then
                    If EventArgs.X > xDLiss Then
                        LBLW.Left = PicMain.Left + xDLiss
                        LBLE.Left = PicMain.Left + EventArgs.X
                        LBLS.Left = PicMain.Left + xDLiss
                        LBLN.Left = PicMain.Left + xDLiss
                        LBLS.Width = EventArgs.X - xDLiss
                        LBLN.Width = LBLS.Width
                    Else
                        LBLW.Left = PicMain.Left + EventArgs.X
                        LBLE.Left = PicMain.Left + xDLiss
                        LBLS.Left = PicMain.Left + EventArgs.X
                        LBLN.Left = PicMain.Left + EventArgs.X

                        LBLS.Width = xDLiss - EventArgs.X
                        LBLN.Width = LBLS.Width
                    End If
                End If
                If yDLiss > 0 Then
                    ' Both statements belong to the Then, so the redraw happens once per drag and
                    ' not on every move.
                    If iLissage2 = 1 Then ReTracePART3() : iLissage2 = 0
                    If EventArgs.Y > yDLiss Then
                        LBLN.Top = PicMain.Top + yDLiss
                        LBLS.Top = PicMain.Top + EventArgs.Y
                        LBLE.Top = PicMain.Top + yDLiss
                        LBLW.Top = PicMain.Top + yDLiss
                        LBLE.Height = EventArgs.Y - yDLiss
                        LBLW.Height = LBLE.Height
                    Else
                        LBLN.Top = PicMain.Top + EventArgs.Y
                        LBLS.Top = PicMain.Top + yDLiss
                        LBLE.Top = PicMain.Top + EventArgs.Y
                        LBLW.Top = PicMain.Top + EventArgs.Y
                        LBLE.Height = yDLiss - EventArgs.Y
                        LBLW.Height = LBLE.Height
                    End If
                End If
            End If '' End If de (iLissage = 1 And iLissage1 = 1)
        End If
    End Sub

    Private Sub PicMain_MouseUp1(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles PicMain.MouseUp

        ' Any step other than 1 also skips the smoothing pass further down.
        If iEtape1 <> 1 Then Exit Sub
        iEtape1A = 0 : iEtape2A = 0 : iEtape3A = 0
        iEtape4A = 0 : iEtape5A = 0 : iDBLCLK = 0
        If iEtape1 = 1 Then
            iDplc1 = 0
            If Me.Cursor Is System.Windows.Forms.Cursors.SizeAll Then
                'Repère l'emplacement de N°X-Y
            End If
            iUp = 0 : iRb = 0
            ' sender is late-bound, so Left, Width, Top and Height are resolved at run time, and
            ' the sender's bounds become Xdeb..Xfin and Ydeb..Yfin.
            If iCadre = 1 Then
                Xdeb = sender.Left
                Xfin = Xdeb + sender.Width
                Ydeb = sender.Top
                Yfin = Ydeb + sender.Height
                MsgBox("                                                                                  Fin de l'ettape (1)                                                                                                " _
              & "SI VOUS N'تTE PAS SATISFEZ VOUS POUVEZ REFAIRE CETTE DEMARCHE AVANT ALLER AUX ETTAPES SUIVANTES")
            End If
            iCadre = 0 : Xpos = 0
            iLigne1 = 1
        End If
        ' Clearing the anchor to 0 stops MouseMove from resizing the rectangle. Setting iLissage2
        ' makes the next drag redraw first. The points are then smoothed with the coefficient read
        ' in Button2_Click, and everything is redrawn.
        If iLissage = 1 Then
            InVisBox()
            iLissage2 = 1
            If iEtape4 = 2 Then iEtape4 = 1
            iLissage1 = 0
            xDLiss = 0
            yDLiss = 0
            Nettoi()
            LissageBox1(iCoefLissage)
            ReTracePART3ALL()
        End If
    End Sub

    ''' <summary>
    ''' Reads the pixel from a copy of the image, so (xPic, yPic) must lie inside the image or
    ''' GetPixel throws; the copy is disposed straight away.
    ''' </summary>
    Sub PiqueColor(ByVal xPic As Int32, ByVal yPic As Int32, ByVal PicName As PictureBox)
        Dim SelColor As Color
        Dim aBitMap As System.Drawing.Bitmap

        aBitMap = New Bitmap(PicName.Image)
        SelColor = aBitMap.GetPixel(xPic, yPic)
        aBitMap.Dispose()

    End Sub

    Private Sub ImageABv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The half sizes are used by RplcImage as half-width and half-height of the boxes centred on
    ''' each point.
    ''' </summary>
    Sub RecSiz()
        RecWT = VOLET.rect.Width / 2
        RecHT = VOLET.rect.Height / 2
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    ''' <summary>
    ''' A failure at any step, such as the clipboard holding no bitmap (GetData returns Nothing and
    ''' DrawImage throws), jumps to L0, which disposes the graphics and returns without a message.
    ''' </summary>
    Sub ColerImage()
        On Error GoTo L0
        Dim r0 As System.Drawing.Rectangle
        Dim MyGraphic As System.Drawing.Graphics

        PicMain.BackgroundImage = System.Windows.Forms.Clipboard.GetDataObject.GetData(System.Windows.Forms.DataFormats.Bitmap)
        VOLET.PicMain1.BackgroundImage = System.Windows.Forms.Clipboard.GetDataObject.GetData(System.Windows.Forms.DataFormats.Bitmap)
        r0 = New System.Drawing.Rectangle(0, 0, PicMain.Width, PicMain.Height)
        ' Bm2 must already be a bitmap. The pasted image is drawn onto it scaled to PicMain's
        ' size, and Bm2 then replaces the background.
        MyGraphic = Graphics.FromImage(Bm2)
        MyGraphic.DrawImage(PicMain.BackgroundImage, r0)
        MyGraphic.Dispose()
        PicMain.BackgroundImage = Bm2
Exit_cmd:
        Exit Sub
L0:
        If MyGraphic IsNot Nothing Then MyGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Draws boxes, crosshairs and joining lines for points 0 to 10 through CreateGraphics. That
    ''' drawing is not kept by the control and disappears on the next repaint.
    ''' </summary>
    Sub RplcImage()
        Dim Gr3 As Graphics
        Dim i As Int32
        ColerImage()
        Gr3 = PicMain.CreateGraphics
        For i = 0 To 10
            Gr3.DrawRectangle(Pens.Blue, xPt(i) - RecWT, yPt(i) - RecHT, 2 * RecWT, 2 * RecHT)
            Gr3.DrawLine(Pens.Violet, xPt(i) - RecWT, yPt(i), xPt(i) + RecWT, yPt(i))
            Gr3.DrawLine(Pens.Violet, xPt(i), yPt(i) - RecHT, xPt(i), yPt(i) + RecHT)
            If i > 0 Then Gr3.DrawLine(Pens.Violet, xPt(i), yPt(i), xPt(i - 1), yPt(i - 1))
        Next i
        Gr3.Dispose()
    End Sub

    ''' <summary>
    ''' Diff(i) is the signed step from point i-1 to point i. MoyenDiff(i) accumulates onto whatever
    ''' it already holds, and only points strictly inside their window iRefL1(i)..iRefL2(i) are
    ''' averaged.
    ''' </summary>
    Sub Lissage()
        For i = 2 To (nTpts)
            Diff(i) = yPt1(i) - yPt1(i - 1)
        Next
        For i = 2 To nTpts
            i1 = 0
            For j = iRefL1(i) To iRefL2(i)
                If (i <> iRefL1(i) And i <> iRefL2(i)) Then
                    If (j <> i) Or (j <> i + 1 And i < iRefL2(i)) Then
                        i1 = i1 + 1
                        MoyenDiff(i) = MoyenDiff(i) + Diff(j)
                    End If
                End If
            Next
            If i1 > 0 Then
                MoyenDiff(i) = MoyenDiff(i) / i1
            End If
        Next
        For i = 2 To (nTpts)
            ' For example, Diff = 10 and MoyenDiff = 5 gives 10 > 6.5, so the point moves to the
            ' mean of its neighbours. The pass goes forward in place, so yPt1(i-1) may already be
            ' a smoothed value, and yPt1(i+1) must exist for i = nTpts.
            If Math.Abs(Diff(i)) > 1.3 * Math.Abs(MoyenDiff(i)) Then
                yPt1(i) = (yPt1(i + 1) + yPt1(i - 1)) / 2
            End If
        Next
    End Sub

    ''' <summary>
    ''' i1 is the first index inside the rectangle and i2 the last. Points between them that fall
    ''' outside are still processed, and Diff here is an absolute step.
    ''' </summary>
    Sub LissageBox()
        Dim ObjetCol(1000) As Int64
        Dim i1, i2 As Int64
        i1 = -1
        i2 = -1

        For i = 1 To (nTpts - 1)
            Diff(i) = Math.Abs(yPt1(i) - yPt1(i - 1))
        Next
        For i = 1 To (nTpts)
            If i1 = -1 Then
                ' The test uses strict inequalities. Subtracting PicMain.Left and Top turns the
                ' label positions back into picture coordinates, undoing the offsets added in
                ' MouseMove.
                If xPt1(i) > (LBLW.Left - PicMain.Left) And xPt1(i) < (LBLE.Left - PicMain.Left) And yPt1(i) > (LBLN.Top - PicMain.Top) And yPt1(i) < (LBLS.Top - PicMain.Top) Then
                    i1 = i
                End If
            End If
            If i1 > -1 Then
                If xPt1(i) > (LBLW.Left - PicMain.Left) And xPt1(i) < (LBLE.Left - PicMain.Left) And yPt1(i) > (LBLN.Top - PicMain.Top) And yPt1(i) < (LBLS.Top - PicMain.Top) Then
                    i2 = i
                End If
            End If
        Next
        If i1 > -1 And i2 > -1 Then
            For i = 1 To (nTpts)
                ObjetCol(i) = 0
                ' For each i, Diff over i1..i2 is summed, leaving out j = i and j = i + 1. For
                ' example, with i1 = 3, i2 = 6 and i = 4, only j = 3 and j = 6 count, so
                ' ObjetCol(4) = 2.
                For j = i1 To i2
                    If j <> i And j <> (i + 1) Then
                        ObjetCol(i) = ObjetCol(i) + 1
                        MoyenDiff(i) = MoyenDiff(i) + Diff(j)
                    End If
                Next
            Next
            For i = i1 To i2
                If ObjetCol(i) > 0 Then
                    MoyenDiff(i) = MoyenDiff(i) / ObjetCol(i)
                End If
            Next
            For i = i1 To i2
                ' Values are kept only within 0.8 to 1.2 times the mean. With a mean of 5, a step
                ' of 7 (> 6) or 3 (< 4) is replaced, and a step of 5 stays.
                If Math.Abs(Diff(i)) > 1.2 * Math.Abs(MoyenDiff(i)) Or Math.Abs(Diff(i)) < 0.8 * Math.Abs(MoyenDiff(i)) Then
                    yPt1(i) = (yPt1(i + 1) + yPt1(i - 1)) / 2
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The point span is found the same way as in LissageBox. Each point is then passed to
    ''' DiamColorBox, and a non-zero Yswap becomes its new y, so a result of exactly 0 can never be
    ''' applied.
    ''' </summary>
    Sub LissageBox1(ByVal iCLissage As Single)
        Dim i1, i2 As Int64
        Dim iHaut As Integer
        i1 = -1
        i2 = -1

        For i = 1 To (nTpts)
            If i1 = -1 Then
                If xPt1(i) > (LBLW.Left - PicMain.Left) And xPt1(i) < (LBLE.Left - PicMain.Left) And yPt1(i) > (LBLN.Top - PicMain.Top) And yPt1(i) < (LBLS.Top - PicMain.Top) Then
                    i1 = i
                End If
            End If
            If i1 > -1 Then
                If xPt1(i) > (LBLW.Left - PicMain.Left) And xPt1(i) < (LBLE.Left - PicMain.Left) And yPt1(i) > (LBLN.Top - PicMain.Top) And yPt1(i) < (LBLS.Top - PicMain.Top) Then
                    i2 = i
                End If
            End If
        Next
        If i1 > -1 And i2 > -1 Then
            For i = i1 To i2
                ' Yswap is reset before every call, so one point's result cannot carry over to the
                ' next.
                Yswap = 0
                ' Assigning to an Integer rounds the value. For example, coefficient 1.5 and rect
                ' height 15 give 11.25, which becomes 11.
                iHaut = iCLissage * VOLET.rect.Height / 2
                DiamColorBox(xPt1(i), yPt1(i), i, iHaut)
                If Yswap <> 0 Then yPt1(i) = Yswap
            Next i
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VOLET.ComboBox1.Visible = True
        VOLET.Button4.Image = VOLET.Image5.Image
        ' Val parses the leading number in the text and gives 0 for non-numeric text.
        iCoefLissage = Val(VOLET.ComboBox1.Text)
        iLissage = 1 : iLissage2 = 1
        LBLW.Visible = True : LBLE.Visible = True
        LBLN.Visible = True : LBLS.Visible = True
    End Sub

    Private Sub PicMain_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicMain.MouseWheel

    End Sub

    Private Sub PicMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicMain.Paint

    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' ScaleW and ScaleH are 1 on both paths, and frmMain9_SizeChanged calls this on every size
    ''' change.
    ''' </summary>
    Sub CalculScales()
        ' Since this is a Picture handler we use the pixel as Unit of Length,knowing that width=ln(X2 - X1) & Height=ln(Y2-Y1) is the channel lock at where the scale equals one(1),
        On Error Resume Next
        ScaleW = 1
        ScaleH = 1
        On Error GoTo L0
        Exit Sub
L0:
        Err.Clear()
        ScaleW = 1
        ScaleH = 1
    End Sub


    Private Sub frmMain9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub

    Private Sub frmMain9_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub frmMain9_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub frmMain9_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        CalculScales()
    End Sub

    Private Sub Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Sub DataSave()
        ' A language value other than 1, 2 or 3 leaves the previous filter. Each filter is a
        ' description, a bar, then the patterns.
        Select Case iLanguage
            Case 1
                SaveFileDialog1.Filter = "Enregistrer les données (coordonnées) sous… |*.dat;*.txt;*.*"
            Case 2
                SaveFileDialog1.Filter = "حفظ ملف المعطيات |*.dat;*.txt;*.*"
            Case 3
                SaveFileDialog1.Filter = "Save data as (coordonnées) sous… |*.dat;*.txt;*.*"
        End Select
        SaveFileDialog1.ShowDialog()
        ' An empty FileName returns without touching sFile.
        If SaveFileDialog1.FileName = "" Then Exit Sub
        sFile = SaveFileDialog1.FileName
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Both branches assign 1, so every tick leaves iLissTimer at 1.
        If iLissTimer = 0 Then iLissTimer = 1 Else iLissTimer = 1
    End Sub

End Class
