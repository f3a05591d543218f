' Draws line charts and point markers on a picture box. EchellesXYD draws a framed pair of axes
' with major and minor ticks and value labels. TraceCourb2DPicXD maps the data points to pixels,
' joins them with lines and circles them. The ReTrace routines redraw the edited points as violet
' boxes with crosses and joining segments. Everything shares module-level state: the point arrays,
' the bounds xMinim to yMaxim, the marker half-sizes RecWT and RecHT, the bitmap Bm2 and the
' counter iFoisRetrace.
Partial Class frmMain9
	Inherits System.Windows.Forms.Form

	Public Sub DrawiT1D()
		PicMain.BackgroundImage = Nothing
		Dim mgL, mgW, mgT As Short
		' The plot box starts 200 px left of and 10 px above RCT(13). Its width and height are
		' reduced by the axis offsets xE0C and yE0C.
		mgL = RCT(13).Left - 200
		mgW = RCT(13).Width - xE0C
		Dim mgH As Short
		mgH = RCT(14).Height - yE0C
		mgT = RCT(13).Top - 10
		' Scales are drawn before the curve, and Bm2 is shown only after both are drawn.
		EchellesXY(xE0C, yE0C, mgL, mgT, 3, 9, 12, 20, 10, mgH, mgW, xMinim, xMaxim, yMinim, yMaxim, sXvariable, sYvariable)
		TraceCourb2DPicX(xE0C, yE0C, mgL, mgW, mgT, mgH, 7, Ipoints, iCpntsC, 10)
		PicMain.Image = Bm2
	End Sub
	
	Public Sub EchellesXYD(ByRef xE0 As Short, ByRef yE0 As Short, ByRef mgL As Short, ByRef mgT As Short, ByRef iClr1 As Short, ByRef iClr2 As Short, ByRef iClr3 As Short, ByRef eSpg As Short, ByRef eSpp As Short, ByRef mgH As Short, ByRef mgW As Short, ByRef Xmin As Single, ByRef Xmax As Single, ByRef Ymin As Single, ByRef Ymax As Single, ByVal VarX As String, ByVal VarY As String)
		On Error GoTo LabErr
		Dim xInc, yInc As Single
		Dim S As String
		Dim X, Y As Single
		Dim X2, Y2 As Single
		Dim Y1, X1 As Single
		Dim Y3, X3 As Single
		
		X = mgL
		Y = mgT
		' xInc and yInc give the plot area inside the axis offsets. If either is zero or less,
		' nothing is drawn.
		xInc = mgW - xE0
		yInc = mgH - yE0
		Dim C1 As Single
		Dim C2 As Single
		
		'****** Dessine les axes **********
		If xInc > 0 And yInc > 0 Then
			'****** axe X ******
			X2 = X + xE0
			X1 = X + xInc + xE0
			Y2 = yInc + Y
			Y1 = Y2
			DrawLine3(System.Drawing.Pens.Blue, X2, Y2, X1, Y1)
			X3 = 0
			Y3 = 0
			C1 = 0
			C2 = 0
			For i = 1 To 10
				' Ten major ticks are placed at 10% steps from the origin. With xInc = 500 they
				' fall at 0, 50, …, 450, so there is no tick at the far end. Even-numbered ticks
				' are 5 px shorter.
				X2 = X + xE0 + (((i) - 1) * 0.1 * xInc)
				X1 = X2
				Y2 = yInc + Y - eSpg
				Y1 = yInc + Y
				If i = 2 Or i = 4 Or i = 6 Or i = 8 Or i = 10 Then Y2 += 5
				DrawLine3(System.Drawing.Pens.Blue, X2, Y2, X1, Y1)
				For j = 2 To 11
					' Ten minor ticks follow each major tick at 1% steps. The j = 11 tick lands on
					' the next major position.
					X3 = X2 + (((j) - 1) * 0.01 * xInc)
					C1 = X3
					Y3 = Y + yInc - eSpp
					C2 = Y + yInc
					DrawLine3(System.Drawing.Pens.Red, X3, Y3, C1, C2)
				Next j
			Next i
			
			'******axe Y ******
			X2 = X + xE0
			X1 = X2
			Y2 = Y
			Y1 = Y + yInc
			DrawLine3(System.Drawing.Pens.Blue, X2, Y2, X1, Y1)
			X3 = 0
			Y3 = 0
			C1 = 0
			C2 = 0
			
			For i = 1 To 10
				' Y ticks run from the top edge downward.
				Y2 = Y + ((i - 1) * 0.1 * yInc)
				Y1 = Y2
				X2 = X + xE0
				X1 = X + xE0 + eSpg
				If i = 2 Or i = 4 Or i = 6 Or i = 8 Or i = 10 Then X1 -= 5
				DrawLine3(System.Drawing.Pens.Blue, X2, Y2, X1, Y1)
				For j = 2 To 11
					Y3 = Y2 + ((j - 1) * 0.01 * yInc)
					C2 = Y3
					X3 = X + xE0
					C1 = X + xE0 + eSpp
					DrawLine3(System.Drawing.Pens.Red, X3, Y3, C1, C2)
					' These four lines outline the margin box, starting one pixel above mgT.
					DrawLine3(System.Drawing.Pens.Black, mgL, mgT - 1, mgL + mgW + 1, mgT - 1)
					DrawLine3(System.Drawing.Pens.Black, mgL, mgT - 1, mgL, mgT + mgH)
					DrawLine3(System.Drawing.Pens.Black, mgL + mgW + 1, mgT - 1, mgL + mgW + 1, mgT + mgH)
					DrawLine3(System.Drawing.Pens.Black, mgL, mgT + mgH, mgL + mgW + 1, mgT + mgH)
				Next j
			Next i
			
			For i = 1 To 6
				' Six labels mark 0%, 20%, …, 100% of the range. For example, Xmin = 0 and Xmax =
				' 10 give 0, 2, 4, 6, 8, 10.
				X1 = Xmin + (0.2 * (i - 1)) * (Xmax - Xmin)
				S = Str(X1)
				If i = 6 Then
					' The last label is shifted 30 px left of the regular spacing.
					X2 = mgL + 50 + (0.2 * (mgW - 100)) * (i - 1)
					Y2 = mgT + yInc + 15
				Else
					X2 = mgL + 80 + (0.2 * (mgW - 100)) * (i - 1)
					Y2 = mgT + yInc + 15
				End If
				j1 = 0
				' This scans the Str text for an exponent. " 1.234567E-05" is shortened to "
				' 1.234" & "E-05". Only exponent values and an exact zero get an X label.
				For j = 1 To 21
					If Mid(Str(X1), j, 1) = "E" Then j1 = j
				Next j
				If j1 > 0 Then
					S = Mid(Str(X1), 1, 6) & Mid(Str(X1), j1, 5)
					DrawString3(S, X2, Y2)
				Else
					If X1 = 0 Then
						DrawString3("0.000", X2, Y2)
					ElseIf Val(CStr(X1)) >= 0 And Val(CStr(X1)) <= 1 Then
					ElseIf Val(CStr(X1)) <= 0 And Val(CStr(X1)) >= -1 Then
					Else
					End If
				End If
			Next i
			For i = 1 To 6
				Y1 = Ymin + (0.2 * (i - 1)) * (Ymax - Ymin)
				S = Str(Y1)
				X2 = mgL + 4
				' Y labels rise from the bottom by 20% of the plot height. Only exponent values
				' are drawn.
				Y2 = mgT + yInc - 3 - (0.2 * (mgH - yE0)) * (i - 1)
				j1 = 0
				For j = 1 To 21
					If Mid(Str(Y1), j, 1) = "E" Then j1 = j
				Next j
				If j1 > 0 Then
					S = Mid(Str(Y1), 1, 6) & Mid(Str(Y1), j1, 5)
					DrawString3(S, X2, Y2)
				Else
					If Y1 = 0 Then
					ElseIf Val(CStr(Y1)) >= 0 And Val(CStr(Y1)) <= 1 Then
					ElseIf Val(CStr(Y1)) <= 0 And Val(CStr(Y1)) >= -1 Then
					Else
					End If
				End If
			Next i
		End If
		Exit Sub
' Any drawing error leaves the sub silently.
LabErr: 
	End Sub
	
	Public Sub TraceCourb2DPicXD(ByRef xE0 As Short, ByRef yE0 As Short, ByRef imgL As Short, ByRef imgW As Short, ByRef imgT As Short, ByRef imgH As Short, ByRef iCouleur As Short, ByRef Ipnts As Short, ByRef iCpnts As Short, ByRef rCircle As Short)
		On Error GoTo Labsor
		Wox = imgW - xE0
		Hoy = imgH - yE0
		If Wox > 0 And Hoy > 0 Then
			For i = 0 To nTpts
				' Linear data-to-pixel mapping. With xMinim = 0, xMaxim = 10 and Wox = 400, x =
				' 2.5 lands 100 px right of imgL + xE0. Y is inverted so that larger values sit
				' higher.
				Xpixcrb(i) = (imgL + xE0) + (xPt3(i) - xMinim) * (Wox / (xMaxim - xMinim))
				Ypixcrb(i) = (imgT + imgH - yE0) - (yPt3(i) - yMinim) * (Hoy / (yMaxim - yMinim))
			Next i
			For i = 0 To nTpts - 1
				DrawLine3(System.Drawing.Pens.Blue, Xpixcrb(i), Ypixcrb(i), Xpixcrb(i + 1), Ypixcrb(i + 1))
			Next i
			' Circles of 6 px are centred on points 2 to nTpts, so points 0 and 1 get no circle.
			For i = 1 To nTpts - 1
				DrawEllips3(System.Drawing.Pens.Blue, Xpixcrb(i + 1) - 3, Ypixcrb(i + 1) - 3, 6, 6)
			Next i
		End If
		
Labsor: 
		
	End Sub
	
	Public Sub ResTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	
	Public Sub ReTrace()
		' The counter is incremented before the error handler is armed.
		iFoisRetrace = iFoisRetrace + 1
		On Error GoTo Labsor
		
		' Redraws the two segments that run through point iNumPoint + 1, linking it to its
		' previous and next points.
		i = iNumPoint + 1
		If i > 0 Then
			Draw2Line(System.Drawing.Pens.Blue, xPt(i - 1), yPt(i - 1), xPt(i), yPt(i), xPt(i + 1), yPt(i + 1))
		End If
Labsor: 
	End Sub
	
	Public Sub ReTraceFND()
		iFoisRetrace = iFoisRetrace + 1
		On Error GoTo Labsor
		
		For i = 1 To NumL
			' Skips points iNumPoint + 1 and + 2. Every other point gets a box 2·RecWT by 2·RecHT,
			' a cross, and a segment to the previous point; point 1 links back to point 0, which
			' gets no marker.
			If (i <> iNumPoint + 1) And (i <> iNumPoint + 2) Then
				DrawRct(System.Drawing.Pens.Violet, xPt(i) - RecWT, yPt(i) - RecHT, 2 * RecWT, 2 * RecHT)
				DrawLine1(System.Drawing.Pens.Blue, xPt(i) - RecWT, yPt(i), xPt(i) + RecWT, yPt(i))
				DrawLine1(System.Drawing.Pens.Blue, xPt(i), yPt(i) - RecHT, xPt(i), yPt(i) + RecHT)
				If i > 0 Then
					DrawLine1(System.Drawing.Pens.Blue, xPt(i), yPt(i), xPt(i - 1), yPt(i - 1))
				End If
			End If
		Next i
Labsor: 
	End Sub
	
	Public Sub ReTraceALL()
		Dim BwB As System.Drawing.Bitmap
		' A fresh 830 by 613 bitmap receives VOLET.PicMain1's background, scaled to PicMain's
		' size. It then becomes both Bm2 and the background, and all the markers are redrawn
		' without skipping any.
		BwB = New System.Drawing.Bitmap(830, 613)
		' crée un gr à partir du bitmap
		Dim grfx As System.Drawing.Graphics
		grfx = System.Drawing.Graphics.FromImage(BwB)
		' crée le rectangle dans lequel nous insèrerons notre image
		Dim rctImage As System.Drawing.Rectangle
		rctImage = New System.Drawing.Rectangle(0, 0, PicMain.Width, PicMain.Height)
		' dessine notre image dans le bitmap
		grfx.DrawImage(VOLET.PicMain1.BackgroundImage, rctImage)
		grfx.Dispose()
		iFoisRetrace = iFoisRetrace + 1
		Bm2 = BwB
		PicMain.BackgroundImage = Bm2
		
		For i = 1 To NumL
			DrawRct(System.Drawing.Pens.Violet, xPt(i) - RecWT, yPt(i) - RecHT, 2 * RecWT, 2 * RecHT)
			DrawLine1(System.Drawing.Pens.Blue, xPt(i) - RecWT, yPt(i), xPt(i) + RecWT, yPt(i))
			DrawLine1(System.Drawing.Pens.Blue, xPt(i), yPt(i) - RecHT, xPt(i), yPt(i) + RecHT)
			If i > 0 Then DrawLine1(System.Drawing.Pens.Blue, xPt(i), yPt(i), xPt(i - 1), yPt(i - 1))
		Next i
	End Sub
End Class
