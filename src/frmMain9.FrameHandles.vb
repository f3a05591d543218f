' Keeps a rectangle outline built from RCT(13) to RCT(16) in step with a set of small draggable
' controls on the form, recomputing the edges' positions, lengths and the centred RCT(2), RCT(6),
' RCT(4) and RCT(8) as the user drags. Every drag follows one order: MouseDown sets the shared
' iMouseDwn flag to 1 and enlarges the pressed control to 30 by 30. MouseMove acts only while that
' flag is 1, moves a control by the pointer offset and rebuilds the outline geometry. MouseUp
' clears the flag, shrinks the control to 11 by 10, pulls an edge back inside PicMain or behind
' the opposite edge, and calls DrawiT or DrawiTD. TrouveEtRemplace and BougeE work on the same RCT
' array outside this drag cycle.
Partial Friend Class frmMain9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hit-tests a point against RCT(1) to RCT(8), records the first match in iCasRect and hides
    ''' it; a later call shows it again once the point has moved far enough away.
    ''' </summary>
    Public Sub TrouveEtRemplace(ByVal xRct As Integer, ByVal yRct As Integer)
        Dim T As Boolean
        Dim i As Integer

        For i = 1 To 8
            ' RCT positions are made relative to PicMain by subtracting its Left and Top, and each
            ' box is grown by 15 on every side. Example: RCT(i).Left 200, Width 10, PicMain.Left
            ' 50 gives an exclusive x range of 135 to 175, so x values 136 to 174 hit. And is not
            ' short-circuiting, so all four comparisons are always evaluated.
            T = xRct > RCT(i).Left - PicMain.Left - 15 And xRct < RCT(i).Left + RCT(i).Width - PicMain.Left + 15 And yRct > RCT(i).Top - PicMain.Top - 15 And yRct < RCT(i).Top + RCT(i).Height - PicMain.Top + 15
            If T = True Then
                iCasRect = i
                ' RCT(12) takes the matched element's Left and Top before RecActv runs; then the
                ' matched element is hidden. Exit For means only the lowest matching index is used
                ' when boxes overlap.
                RCT(12).Left = RCT(i).Left
                RCT(12).Top = RCT(i).Top

                RecActv()

                RCT(iCasRect).Visible = False
                Exit For
            End If
        Next

        ' The test runs whether or not the loop found a match, so with no hit it works on the
        ' iCasRect left from an earlier call. The 30 margin is wider than the 15 used for hitting.
        ' With the example above the element reappears only when x < 120 or x > 190, so a point
        ' sitting between the two margins leaves it hidden.
        T = xRct < RCT(iCasRect).Left - PicMain.Left - 30 Or xRct > RCT(iCasRect).Left + RCT(iCasRect).Width - PicMain.Left + 30 Or yRct < RCT(iCasRect).Top - PicMain.Top - 30 Or yRct > RCT(iCasRect).Top + RCT(iCasRect).Height - PicMain.Top + 30
        If T = True Then
            RCT(iCasRect).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Grows WidthRect by xMv, which may be negative, and shifts RCT(12) before RecActv runs.
    ''' RCT(3), RCT(4), RCT(5) and RCT(13) are moved only after that call.
    ''' </summary>
    Public Sub BougeE(ByVal xMv As Integer)
        WidthRect = WidthRect + xMv
        ' The centre moves by half the width change, so that centre = left + width / 2 still holds
        ' with the left side fixed. Example: xMv = 10 adds 10 to WidthRect and 5 to xCentreRect.
        ' The / operator is floating division, so an odd xMv gives a fractional half.
        xCentreRect = xCentreRect + xMv / 2
        RCT(12).Left = RCT(12).Left + xMv

        RecActv()

        RCT(3).Left = RCT(3).Left + xMv
        RCT(4).Left = RCT(4).Left + xMv
        RCT(5).Left = RCT(5).Left + xMv
        RCT(13).Left = RCT(13).Left + xMv
    End Sub

    Private Sub RE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RE.Click

    End Sub

    Private Sub RE_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RE.DoubleClick
        ' A double-click ends any drag and applies the same clamping as RE_MouseUp. It then calls
        ' DrawiTD rather than DrawiT.
        iMouseDwn = 0

        RE.Width = 11
        RE.Height = 10

        ' RCT(14) has crossed to the left of RCT(16), so it is put back just right of it. RE.Left
        ' becomes RW.Left + 5 and RCT(14).Left becomes RW.Left + 20.
        If RCT(14).Left < RCT(16).Left Then
            RE.Left = RW.Left + 5
            RCT(14).Left = RE.Left + 15
            RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        ElseIf RCT(14).Left > PicMain.Left + PicMain.Width Then
            RE.Left = PicMain.Left + PicMain.Width - 25
            RCT(14).Left = RE.Left + 15
            RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        End If
        ' REN.Left is always RCT(14).Left - 5. The control therefore ends at RCT(14).Left - 5 at
        ' its small width, not at the - 15 used while it was 30 wide.
        RE.Left = REN.Left

        DrawiTD()
    End Sub

    Private Sub RE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RE.MouseDown
        ' Enlarges the pressed control to 30 by 30, which makes the - 15 offsets in RE_MouseMove
        ' put it centred under the pointer.
        iMouseDwn = 1

        RE.Width = 30
        RE.Height = 30
    End Sub

    Private Sub RE_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RE.MouseMove
        If iMouseDwn = 1 Then
            ' The range is checked before the move, so one fast move can carry RCT(14) past the
            ' 10-unit margin. Once outside the margin, further moves are ignored until MouseUp
            ' clamps it back.
            If RCT(14).Left > RCT(16).Left - 10 And RCT(14).Left < PicMain.Left + PicMain.Width + 10 Then
                ' e.X is relative to RE itself. Example: RE.Left 100 and e.X 20 give RE.Left 105
                ' and RCT(14).Left 120.
                RE.Left = RE.Left + e.X - 15
                RCT(14).Left = RE.Left + 15
                ' The right edge moves while RCT(13).Left stays put, so the top and bottom edges
                ' are stretched. The label RCT(2) and RCT(6) are then recentred along the new
                ' width. Example: RCT(13).Left 40, RCT(14).Left 120 and RCT(2).Width 10 give width
                ' 80 and RCT(2).Left 40 + 35 = 75. An odd difference gives a .5 that is rounded
                ' when it is stored.
                RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
                RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
                REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
                DrawiT()
            End If
        End If
    End Sub

    Private Sub RE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RE.MouseUp
        ' Restores the small size and repeats RE_DoubleClick's clamping, but finishes with DrawiT
        ' instead of DrawiTD.
        iMouseDwn = 0

        RE.Width = 11 : RE.Height = 10

        If RCT(14).Left < RCT(16).Left Then
            RE.Left = RW.Left + 5 : RCT(14).Left = RE.Left + 15 : RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        ElseIf RCT(14).Left > PicMain.Left + PicMain.Width Then
            RE.Left = PicMain.Left + PicMain.Width - 25 : RCT(14).Left = RE.Left + 15 : RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        End If
        RE.Left = REN.Left

        DrawiTD()
    End Sub

    Private Sub RW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RW.MouseDown
        iMouseDwn = 1

        RW.Width = 30 : RW.Height = 30
    End Sub

    Private Sub RW_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RW.MouseMove
        If iMouseDwn = 1 Then
            ' Same guard as for RCT(14) but mirrored: RCT(16) may sit at most 10 right of RCT(14)
            ' and 10 left of PicMain.
            If RCT(16).Left < RCT(14).Left + 10 And RCT(16).Left > PicMain.Left - 10 Then
                RW.Left = RW.Left + e.X - 15
                ' Moving the left edge carries the left ends of RCT(13) and RCT(15) with it. Their
                ' width is then RCT(14).Left minus the new left, so the right edge stays fixed.
                RCT(16).Left = RW.Left + 15 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
                RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
                RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
                RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
            End If
        End If
    End Sub

    Private Sub RW_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RW.MouseUp
        iMouseDwn = 0

        RW.Width = 11 : RW.Height = 10

        ' Lower clamp: RW.Left goes to PicMain.Left + 5, so RCT(16).Left ends at PicMain.Left +
        ' 20.
        If RCT(16).Left < PicMain.Left + 5 Then
            RW.Left = PicMain.Left + 5
            RCT(16).Left = RW.Left + 15 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
            RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
        ElseIf RCT(16).Left > RCT(14).Left - 5 Then
            RW.Left = RE.Left - 20
            RCT(16).Left = RW.Left + 15 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
            RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
        End If
        ' RWN.Left is RCT(16).Left - 5 after any branch, which realigns the shrunken control with
        ' the edge.
        RW.Left = RWN.Left

        DrawiT()
    End Sub

    Private Sub RS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RS.MouseDown
        iMouseDwn = 1

        RS.Width = 30 : RS.Height = 30
    End Sub

    Private Sub RS_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RS.MouseMove
        If iMouseDwn = 1 Then
            ' Vertical version of the right-edge drag: RCT(15) is the bottom edge. RCT(14) and
            ' RCT(16) get height RCT(15).Top - RCT(13).Top, and RCT(4) and RCT(8) are recentred
            ' along that height.
            If RCT(15).Top > RCT(13).Top - 10 And RCT(15).Top < PicMain.Top + PicMain.Height + 10 Then
                RS.Top = RS.Top + e.Y - 15
                RCT(15).Top = RS.Top + 15
                RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
                RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
                RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
            End If
        End If
    End Sub

    Private Sub RS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RS.MouseUp
        iMouseDwn = 0

        RS.Width = 11 : RS.Height = 10

        ' A bottom edge above the top edge is put back just under it: RS.Top = RN.Top + 5, so
        ' RCT(15).Top = RN.Top + 20. An edge below PicMain's bottom is set 10 inside it.
        If RCT(15).Top < RCT(13).Top Then
            RS.Top = RN.Top + 5 : RCT(15).Top = RS.Top + 15 : RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
        ElseIf RCT(15).Top > PicMain.Top + PicMain.Height Then
            RS.Top = PicMain.Top + PicMain.Height - 25 : RCT(15).Top = RS.Top + 15 : RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
        End If
        ' RES.Top is RCT(15).Top - 5, so the small control is realigned with the bottom edge.
        RS.Top = RES.Top

        DrawiT()
    End Sub

    Private Sub RN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RN.MouseDown
        iMouseDwn = 1

        RN.Width = 30 : RN.Height = 30
    End Sub

    Private Sub RN_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles RN.MouseHover

    End Sub

    Private Sub RN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RN.MouseMove
        If iMouseDwn = 1 Then
            ' The allowed range is PicMain.Top + 5 up to RCT(15).Top, inclusive at both ends. As
            ' with the other edges it is checked before moving, so one step can overshoot.
            If RCT(13).Top >= PicMain.Top + 5 And RCT(13).Top <= RCT(15).Top Then
                RN.Top = RN.Top + e.Y - 15
                ' The top edge carries the tops of RCT(14) and RCT(16). Their heights are then
                ' recomputed against the fixed RCT(15).Top, so the bottom stays put.
                RCT(13).Top = RN.Top + 15 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
                RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
                RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
                REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
            End If
        End If
    End Sub

    Private Sub RN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RN.MouseUp
        iMouseDwn = 0

        RN.Width = 11 : RN.Height = 10

        ' Clamping here uses RN.Top + 5 for RCT(13).Top. Example: PicMain.Top 20 gives RN.Top 30
        ' and RCT(13).Top 35.
        If RCT(13).Top < PicMain.Top + 5 Then
            RN.Top = PicMain.Top + 10 : RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
            RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
        ElseIf RCT(13).Top > RCT(15).Top Then
            ' A top edge below the bottom edge is placed relative to RS: RN.Top = RS.Top - 10, so
            ' RCT(13).Top = RS.Top - 5.
            RN.Top = RS.Top - 10 : RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
            RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
        End If
        RN.Top = REN.Top

        DrawiT()
    End Sub

    Private Sub REN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles REN.MouseDown
        iMouseDwn = 1

        REN.Width = 30 : REN.Height = 30
    End Sub

    Private Sub REN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles REN.MouseMove
        ' The corner drags two edges at once through RE and RN, and its own position follows from
        ' RCT(14) and RCT(13). The offsets are 5, not 15, so this press does not centre the
        ' 30-wide control under the pointer.
        If iMouseDwn = 1 Then
            If RCT(14).Left > RCT(16).Left - 10 And RCT(14).Left < PicMain.Left + PicMain.Width + 10 Then
                RE.Left = RE.Left + e.X - 5
                RCT(14).Left = RE.Left + 5
                RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
                RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
                REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
            End If
            ' The vertical step is checked and applied separately from the horizontal one, so a
            ' corner drag can keep moving along one axis after the other has left its allowed
            ' range.
            If RCT(13).Top >= PicMain.Top + 5 And RCT(13).Top <= RCT(15).Top Then
                RN.Top = RN.Top + e.Y - 5
                RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
                RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
                RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
                REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
            End If
        End If
    End Sub

    Private Sub REN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles REN.MouseUp
        ' Applies the right-edge clamp, then the top-edge clamp, with the + 5 offsets used by the
        ' corner drag. REN.Left and RES.Left were both set from RCT(14), so the final assignment
        ' leaves them aligned.
        iMouseDwn = 0

        REN.Width = 11 : REN.Height = 10

        If RCT(14).Left < RCT(16).Left Then
            RE.Left = RW.Left + 5 : RCT(14).Left = RE.Left + 5 : RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        ElseIf RCT(14).Left > PicMain.Left + PicMain.Width Then
            RE.Left = PicMain.Left + PicMain.Width - 25 : RCT(14).Left = RE.Left + 5 : RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        End If

        If RCT(13).Top < PicMain.Top + 5 Then
            RN.Top = PicMain.Top + 10 : RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
            RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
        ElseIf RCT(13).Top > RCT(15).Top Then
            RN.Top = RS.Top - 10 : RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
            RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
        End If
        REN.Left = RES.Left

        DrawiT()
    End Sub

    Private Sub RES_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RES.MouseDown
        iMouseDwn = 1

        RES.Width = 30 : RES.Height = 30
    End Sub

    Private Sub RES_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RES.MouseMove
        If iMouseDwn = 1 Then
            ' Corner drag combining the right edge, through RE, with the bottom edge, through RS.
            ' Both use the 5-unit offset, and each axis has its own guard.
            If RCT(14).Left > RCT(16).Left - 10 And RCT(14).Left < PicMain.Left + PicMain.Width + 10 Then
                RE.Left = RE.Left + e.X - 5
                RCT(14).Left = RE.Left + 5
                RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
                RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
                REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
            End If
            If RCT(15).Top > RCT(13).Top - 10 And RCT(15).Top < PicMain.Top + PicMain.Height + 10 Then
                RS.Top = RS.Top + e.Y - 5 : RCT(15).Top = RS.Top + 5 : RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
                RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
                RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
            End If
        End If
    End Sub

    Private Sub RES_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RES.MouseUp
        ' Clamps the right edge against RCT(16) and PicMain's right side, then the bottom edge
        ' against RCT(13) and PicMain's bottom. Offsets here are + 5, so for example an overshoot
        ' below PicMain puts RCT(15).Top 20 above PicMain's bottom.
        iMouseDwn = 0

        RES.Width = 11 : RES.Height = 10

        If RCT(14).Left < RCT(16).Left Then
            RE.Left = RW.Left + 5 : RCT(14).Left = RE.Left + 5 : RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        ElseIf RCT(14).Left > PicMain.Left + PicMain.Width Then
            RE.Left = PicMain.Left + PicMain.Width - 25 : RCT(14).Left = RE.Left + 5 : RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            REN.Left = RCT(14).Left - 5 : RES.Left = REN.Left
        End If
        If RCT(15).Top < RCT(13).Top Then
            RS.Top = RN.Top + 5 : RCT(15).Top = RS.Top + 5 : RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
        ElseIf RCT(15).Top > PicMain.Top + PicMain.Height Then
            RS.Top = PicMain.Top + PicMain.Height - 25 : RCT(15).Top = RS.Top + 5 : RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
        End If
        RES.Left = REN.Left

        DrawiT()
    End Sub

    Private Sub RWN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RWN.MouseDown
        iMouseDwn = 1

        RWN.Width = 30 : RWN.Height = 30
    End Sub

    Private Sub RWN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RWN.MouseMove
        ' Corner drag combining the left edge, through RW, with the top edge, through RN. It
        ' recomputes RCT(13)/RCT(15) widths and RCT(14)/RCT(16) heights so the opposite edges stay
        ' fixed.
        If iMouseDwn = 1 Then
            If RCT(16).Left < RCT(14).Left + 10 And RCT(16).Left > PicMain.Left - 10 Then
                RW.Left = RW.Left + e.X - 5
                RCT(16).Left = RW.Left + 5 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
                RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
                RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
                RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
            End If
            If RCT(13).Top >= PicMain.Top + 5 And RCT(13).Top <= RCT(15).Top Then
                RN.Top = RN.Top + e.Y - 5
                RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
                RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
                RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
                REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
            End If
        End If
    End Sub

    Private Sub RWN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RWN.MouseUp
        ' Clamps the left edge, then the top edge. The left clamp puts RCT(16).Left at
        ' PicMain.Left + 10 here, because this handler adds 5 rather than 15 to RW.Left.
        iMouseDwn = 0

        RWN.Width = 11 : RWN.Height = 10

        If RCT(16).Left < PicMain.Left + 5 Then
            RW.Left = PicMain.Left + 5
            RCT(16).Left = RW.Left + 5 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
            RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
        ElseIf RCT(16).Left > RCT(14).Left - 5 Then
            RW.Left = RE.Left - 20
            RCT(16).Left = RW.Left + 5 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
            RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
            RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
            RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
        End If
        If RCT(13).Top < PicMain.Top + 5 Then
            RN.Top = PicMain.Top + 10
            RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
            RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
        ElseIf RCT(13).Top > RCT(15).Top Then
            RN.Top = RS.Top - 10
            RCT(13).Top = RN.Top + 5 : RCT(14).Top = RCT(13).Top : RCT(16).Top = RCT(13).Top
            RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
            RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
            REN.Top = RCT(13).Top - 5 : RWN.Top = REN.Top
        End If
        ' RWS.Left was set equal to RWN.Left wherever the left edge changed, so this keeps the two
        ' controls on the same vertical line.
        RWN.Left = RWS.Left

        DrawiT()
    End Sub

    Private Sub RWS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RWS.MouseDown
        iMouseDwn = 1

        RWS.Width = 30 : RWS.Height = 30
    End Sub

    Private Sub RWS_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RWS.MouseMove
        ' Corner drag combining the left edge, through RW, with the bottom edge, through RS. It
        ' follows the same guards and recomputations as the single-edge drags, with the 5-unit
        ' offset.
        If iMouseDwn = 1 Then
            If RCT(16).Left < RCT(14).Left + 10 And RCT(16).Left > PicMain.Left - 10 Then
                RW.Left = RW.Left + e.X - 5
                RCT(16).Left = RW.Left + 5 : RCT(13).Left = RCT(16).Left : RCT(15).Left = RCT(16).Left
                RCT(13).Width = RCT(14).Left - RCT(13).Left : RCT(15).Width = RCT(13).Width
                RCT(2).Left = RCT(16).Left + (RCT(13).Width - RCT(2).Width) / 2 : RCT(6).Left = RCT(2).Left
                RWN.Left = RCT(16).Left - 5 : RWS.Left = RWN.Left
            End If
            ' Bottom-edge part: RCT(15) follows RS with a + 5 offset. Heights are recomputed from
            ' the fixed RCT(13).Top, and RES and RWS are realigned 5 above the new edge.
            If RCT(15).Top > RCT(13).Top - 10 And RCT(15).Top < PicMain.Top + PicMain.Height + 10 Then
                RS.Top = RS.Top + e.Y - 5
                RCT(15).Top = RS.Top + 5 : RCT(14).Height = RCT(15).Top - RCT(13).Top : RCT(16).Height = RCT(14).Height
                RCT(4).Top = RCT(13).Top + (RCT(14).Height - RCT(4).Height) / 2 : RCT(8).Top = RCT(4).Top
                RES.Top = RCT(15).Top - 5 : RWS.Top = RES.Top
            End If
        End If
    End Sub
End Class
