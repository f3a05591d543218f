' Arranges the controls of the VOLET, AIDE and PicMain forms and derives a serial string from the
' C: drive. The layout routines stack VOLET's image buttons and labels in a column with 10-pixel
' gaps and cache the results in shared fields. The help routines size AIDE's browser to fill that
' form and navigate to local HTML pages. sN fills shared digit arrays from the drive serial, and
' TCN must run after it to build sSerial. The RCT routines treat sixteen controls as two one-pixel
' line frames plus eight handles: RecInitialise must run first, and CadreHL then places the frame
' and handles together.
Partial Friend Class frmMain9
    Inherits System.Windows.Forms.Form


    Public Sub LTImages3A5()

        VOLET.Image5.Image = VOLET.Button4.Image

        ' Every image and label (except _LB_5) takes Image1B's height, so the stacking below gives
        ' equal rows.
        VOLET.Image2B.Height = VOLET.Image1B.Height
        VOLET.Image3B.Height = VOLET.Image1B.Height
        VOLET.Image3B1.Height = VOLET.Image1B.Height
        VOLET.Image4B.Height = VOLET.Image1B.Height
        VOLET.Image5B.Height = VOLET.Image1B.Height
        VOLET._LB_0.Height = VOLET.Image1B.Height
        VOLET._LB_1.Height = VOLET.Image1B.Height
        VOLET._LB_2.Height = VOLET.Image1B.Height
        VOLET._LB_3.Height = VOLET.Image1B.Height
        VOLET._LB_4.Height = VOLET.Image1B.Height



        ' Each row starts 10 pixels below the previous one: with Image1B at Top 20 and Height 40,
        ' Image2B lands at 70, Image3B at 120, Image4B at 170 and Image5B at 220.
        VOLET.Image2B.Top = VOLET.Image1B.Top + VOLET.Image1B.Height + 10
        VOLET.Image3B.Top = VOLET.Image2B.Top + VOLET.Image2B.Height + 10
        VOLET.Image4B.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        VOLET.Image5B.Top = VOLET.Image4B.Top + VOLET.Image4B.Height + 10

        ' Image3B1 shares Image3B's row, and _LB_5 shares _LB_3's row.
        VOLET.Image3B1.Top = VOLET.Image2B.Top + VOLET.Image2B.Height + 10
        VOLET._LB_1.Top = VOLET.Image1B.Top + VOLET.Image1B.Height + 10
        VOLET._LB_2.Top = VOLET.Image2B.Top + VOLET.Image2B.Height + 10
        VOLET._LB_3.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        VOLET._LB_4.Top = VOLET.Image4B.Top + VOLET.Image4B.Height + 10
        VOLET._LB_5.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        ' Caches the computed positions in shared fields so other code can restore these controls
        ' without recomputing the stack.
        iTImage3B1 = VOLET.Image3B1.Top
        iTImage4B = VOLET.Image4B.Top
        iTImage5B = VOLET.Image5B.Top
        iLImage3B1 = VOLET.Image3B1.Left
        iLImage4B = VOLET.Image4B.Left
        iLImage5B = VOLET.Image5B.Left
        iT3B1 = VOLET._LB_5.Top
        iT4B = VOLET._LB_3.Top
        iT5B = VOLET._LB_4.Top
        iL3B1 = VOLET._LB_5.Left
        iL4B = VOLET._LB_3.Left
        iL5B = VOLET._LB_4.Left


    End Sub

    Public Sub LTImages3A5B()

        ' Same as LTImages3A5, but first matches PicMain's height to VOLET.Frame1.
        PicMain.Height = VOLET.Frame1.Height
        VOLET.Image5.Image = VOLET.Button4.Image

        VOLET.Image2B.Height = VOLET.Image1B.Height
        VOLET.Image3B.Height = VOLET.Image1B.Height
        VOLET.Image3B1.Height = VOLET.Image1B.Height
        VOLET.Image4B.Height = VOLET.Image1B.Height
        VOLET.Image5B.Height = VOLET.Image1B.Height
        VOLET._LB_0.Height = VOLET.Image1B.Height
        VOLET._LB_1.Height = VOLET.Image1B.Height
        VOLET._LB_2.Height = VOLET.Image1B.Height
        VOLET._LB_3.Height = VOLET.Image1B.Height
        VOLET._LB_4.Height = VOLET.Image1B.Height

        VOLET.Image2B.Top = VOLET.Image1B.Top + VOLET.Image1B.Height + 10
        VOLET.Image3B.Top = VOLET.Image2B.Top + VOLET.Image2B.Height + 10
        VOLET.Image4B.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        VOLET.Image5B.Top = VOLET.Image4B.Top + VOLET.Image4B.Height + 10
        VOLET.Image3B1.Top = VOLET.Image2B.Top + VOLET.Image2B.Height + 10
        VOLET._LB_1.Top = VOLET.Image1B.Top + VOLET.Image1B.Height + 10
        VOLET._LB_2.Top = VOLET.Image2B.Top + VOLET.Image2B.Height + 10
        VOLET._LB_3.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        VOLET._LB_4.Top = VOLET.Image4B.Top + VOLET.Image4B.Height + 10
        VOLET._LB_5.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        iTImage3B1 = VOLET.Image3B1.Top
        iTImage4B = VOLET.Image4B.Top
        iTImage5B = VOLET.Image5B.Top
        iLImage3B1 = VOLET.Image3B1.Left
        iLImage4B = VOLET.Image4B.Left
        iLImage5B = VOLET.Image5B.Left
        iT3B1 = VOLET._LB_5.Top
        iT4B = VOLET._LB_3.Top
        iT5B = VOLET._LB_4.Top
        iL3B1 = VOLET._LB_5.Left
        iL4B = VOLET._LB_3.Left
        iL5B = VOLET._LB_4.Left


    End Sub
    Public Sub ApprocheButton()

        VOLET.GroupBox2.Visible = False
        ' Hides GroupBox2 and closes the gap it left: Image4B and Image5B go straight under
        ' Image3B, at Image1B's left edge.
        VOLET.Image4B.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        VOLET.Image5B.Top = VOLET.Image4B.Top + VOLET.Image4B.Height + 10
        VOLET.Image4B.Left = VOLET.Image1B.Left
        VOLET.Image5B.Left = VOLET.Image1B.Left


        ' Labels 3 and 4 follow their images and align with _LB_0.
        VOLET._LB_3.Top = VOLET.Image4B.Top
        VOLET._LB_3.Left = VOLET._LB_0.Left
        VOLET._LB_4.Top = VOLET.Image5B.Top
        VOLET._LB_4.Left = VOLET._LB_0.Left

    End Sub


    Public Sub EcarteButton()

        ' Opens GroupBox2 under Image3B and pushes Image4B and Image5B below it. With Image3B at
        ' 120 and height 40, and GroupBox2 height 100, the box sits at 170, Image4B at 280 and
        ' Image5B at 330. Left positions are not reset here.
        VOLET.GroupBox2.Top = VOLET.Image3B.Top + VOLET.Image3B.Height + 10
        VOLET.GroupBox2.Visible = True
        VOLET.Image4B.Top = VOLET.GroupBox2.Top + VOLET.GroupBox2.Height + 10
        VOLET.Image5B.Top = VOLET.Image4B.Top + VOLET.Image4B.Height + 10
        VOLET._LB_3.Top = VOLET.Image4B.Top
        VOLET._LB_3.Left = VOLET._LB_0.Left
        VOLET._LB_4.Top = VOLET.Image5B.Top
        VOLET._LB_4.Left = VOLET._LB_0.Left
    End Sub

    Public Sub EnableBox()

        LBLE.Visible = True
        LBLW.Visible = True
        LBLS.Visible = True
        LBLN.Visible = True
        ' EnableBox and DisableBox also set iLissage (1 or 0). VisBox and InVisBox change only
        ' visibility and leave iLissage as it is.
        iLissage = 1

    End Sub

    Public Sub DisableBox()

        LBLE.Visible = False
        LBLW.Visible = False
        LBLS.Visible = False
        LBLN.Visible = False
        iLissage = 0

    End Sub

    Public Sub VisBox()

        LBLE.Visible = True
        LBLW.Visible = True
        LBLS.Visible = True
        LBLN.Visible = True

    End Sub
    Public Sub InVisBox()

        LBLE.Visible = False
        LBLW.Visible = False
        LBLS.Visible = False
        LBLN.Visible = False

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)


    End Sub

    Public Sub VaEnLigne()

        ' Any error jumps to L0 and skips the remaining steps, including navigation.
        On Error GoTo L0
        AIDE.WebBrowser1.Width = AIDE.Width - 10
        AIDE.WebBrowser1.Left = 0
        AIDE.WebBrowser1.Height = AIDE.Height
        AIDE.WebBrowser1.Top = 0
        ' sHelpAide is appended to the folder path with no separator, so it must begin with one.
        AIDE.WebBrowser1.Navigate(Application.StartupPath & sHelpAide)

L0:
    End Sub

    Public Sub QuittLaLigne()


        On Error Resume Next

    End Sub





    Private Sub ContenantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Public Sub GoToEtape(ByVal iTS As Integer)

        ' Errors are ignored, so a failed navigation leaves the browser on its current page.
        On Error Resume Next

        ' The help form is shown only when bHelp is set, but the browser is sized and navigated
        ' either way.
        If bHelp Then

            AIDE.Show()

        End If
        ABB.SizeAide(0)


        ' Unlike VaEnLigne, the browser takes the form's full width here.
        AIDE.WebBrowser1.Width = AIDE.Width
        AIDE.WebBrowser1.Left = 0
        AIDE.WebBrowser1.Height = AIDE.Height
        AIDE.WebBrowser1.Top = 0

        ' Only 1 to 5 load a page, each TelsazaS<n>.html in the startup folder; any other value
        ' calls QuittLaLigne2.
        Select Case iTS

            Case 1
                AIDE.WebBrowser1.Navigate(Application.StartupPath + "\TelsazaS1.html")

            Case 2
                AIDE.WebBrowser1.Navigate(Application.StartupPath + "\TelsazaS2.html")
            Case 3
                AIDE.WebBrowser1.Navigate(Application.StartupPath + "\TelsazaS3.html")
            Case 4
                AIDE.WebBrowser1.Navigate(Application.StartupPath + "\TelsazaS4.html")
            Case 5
                AIDE.WebBrowser1.Navigate(Application.StartupPath + "\TelsazaS5.html")

            Case Else
                QuittLaLigne2()

        End Select

    End Sub
    Public Sub QuittLaLigne2()

    End Sub


    Public Sub VaEnLigne2()

        ' Same as VaEnLigne, including exiting on the first error.
        On Error GoTo L0
        AIDE.WebBrowser1.Width = AIDE.Width - 10
        AIDE.WebBrowser1.Left = 0
        AIDE.WebBrowser1.Height = AIDE.Height
        AIDE.WebBrowser1.Top = 0
        AIDE.WebBrowser1.Navigate(Application.StartupPath & sHelpAide)

L0:
    End Sub


    Private Sub AproposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Public Sub sN()

        Dim sotoD, soD
        Dim icn, i
        Dim sMem

        ' Reads the C: drive's volume serial through the Scripting runtime. Str gives a leading
        ' space for a non-negative number and a "-" for a negative one.
        sotoD = CreateObject("Scripting.FileSystemObject")
        soD = sotoD.GetDrive("c:\")
        ssn = Str(soD.SerialNumber)
        sotoD = Nothing
        soD = Nothing

        icn = 0
        sMem = ""

        For i = 1 To 100

            ' Keeps every non-space character in order, so icn counts them and nCsn ends as the
            ' count. For " 1234567890", nVsn(1..10) become 1,2,3,4,5,6,7,8,9,0.
            If Mid(ssn, i, 1) <> "" And Mid(ssn, i, 1) <> " " Then

                icn = icn + 1
                ssl(icn) = Mid(ssn, i, 1)

                ' A minus sign maps to 10, and each digit maps to its own value.
                If ssl(icn) = "-" Then nVsn(icn) = 10
                If ssl(icn) = "0" Then nVsn(icn) = 0
                If ssl(icn) = "1" Then nVsn(icn) = 1
                If ssl(icn) = "2" Then nVsn(icn) = 2
                If ssl(icn) = "3" Then nVsn(icn) = 3
                If ssl(icn) = "4" Then nVsn(icn) = 4
                If ssl(icn) = "5" Then nVsn(icn) = 5
                If ssl(icn) = "6" Then nVsn(icn) = 6
                If ssl(icn) = "7" Then nVsn(icn) = 7
                If ssl(icn) = "8" Then nVsn(icn) = 8
                If ssl(icn) = "9" Then nVsn(icn) = 9

            End If

        Next i

        nCsn = icn

        sMem = ""

        ' Digits are combined in groups of three: the sum of the first two, the third minus the
        ' first, and the third minus the second. With 1,2,3 this gives 3, 2, 1; with 7,8,9 it
        ' gives 15, 2, 1.
        nVR3(1) = nVsn(1) + nVsn(2)
        sMem = sMem & Str(nVR3(1))
        nVR3(2) = -nVsn(1) + nVsn(3)
        sMem = sMem & Str(nVR3(2))
        nVR3(3) = -nVsn(2) + nVsn(3)
        sMem = sMem & Str(nVR3(3))

        nVR3(4) = nVsn(4) + nVsn(5)
        sMem = sMem & Str(nVR3(4))
        nVR3(5) = -nVsn(4) + nVsn(6)
        sMem = sMem & Str(nVR3(5))
        nVR3(6) = -nVsn(5) + nVsn(6)
        sMem = sMem & Str(nVR3(6))

        nVR3(7) = nVsn(7) + nVsn(8)
        sMem = sMem & Str(nVR3(7))
        nVR3(8) = -nVsn(7) + nVsn(9)
        sMem = sMem & Str(nVR3(8))
        nVR3(9) = -nVsn(8) + nVsn(9)
        sMem = sMem & Str(nVR3(9))

        ' The last two entries both add digit 9, to digit 10 and to digit 11.
        nVR3(10) = nVsn(9) + nVsn(10)
        sMem = sMem & Str(nVR3(10))
        nVR3(11) = nVsn(9) + nVsn(11)
        sMem = sMem & Str(nVR3(11))

    End Sub

    Public Sub TCN()

        Dim i As Integer
        Dim Str As String

        Str = ""

        ' Runs over nCsn entries, the character count from sN, so sN must run first.
        For i = 1 To nCsn

            ' Negative differences are shifted up by 30, so -3 becomes 27 and non-negative values
            ' pass through unchanged.
            If nVR3(i) < 0 Then

                nVR4(i) = nVR3(i) + 30

            Else

                nVR4(i) = nVR3(i)

            End If

            ' Conversion.Str is spelled out because the local variable Str hides the function.
            ' Each value is prefixed by a space, so 3 and 27 append " 3 27".
            Str = Str & Conversion.Str(nVR4(i))

        Next i

        sSerial = Str

    End Sub

    Private Sub YToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Public Sub RecMobil()
    End Sub

    Public Sub RecInitialise()


        ' The working rectangle is 20 pixels smaller than PicMain in each direction, and its
        ' centre is PicMain's centre.
        HeightRect = PicMain.Height - 20
        WidthRect = PicMain.Width - 20
        xCentreRect = PicMain.Width / 2
        yCentreRect = PicMain.Height / 2

        ' Entries 1 to 8 hold the eight handles. Entries 9 to 12 and 13 to 16 form two four-sided
        ' frames.
        RCT(1) = RWN
        RCT(2) = RN
        RCT(3) = REN
        RCT(4) = RE
        RCT(5) = RES
        RCT(6) = RS
        RCT(7) = RWS
        RCT(8) = RW
        RCT(9) = NA
        RCT(10) = EA
        RCT(11) = SA
        RCT(12) = WA
        RCT(13) = LN
        RCT(14) = LE
        RCT(15) = LS
        RCT(16) = LW
        ' Odd entries in each frame become 1-pixel-high horizontal lines and even entries
        ' 1-pixel-wide vertical lines, so each frame draws a rectangle outline.
        RCT(9).Height = 1
        RCT(10).Width = 1
        RCT(11).Height = 1
        RCT(12).Width = 1
        RCT(13).Height = 1
        RCT(14).Width = 1
        RCT(15).Height = 1
        RCT(16).Width = 1
    End Sub
    Public Sub RecActv()

        ' RCT(12), the left line, is the anchor: the top and bottom lines start at its left, and
        ' the right line sits one bottom-line width further.
        RCT(11).Left = RCT(12).Left

        RCT(10).Top = RCT(12).Top
        RCT(9).Left = RCT(12).Left
        RCT(9).Top = RCT(12).Top

        RCT(10).Left = RCT(12).Left + RCT(11).Width
        RCT(11).Top = RCT(9).Top + RCT(10).Height

    End Sub
    Public Sub RecActiv1(ByVal iX As Integer, ByVal iY As Integer)

        ' Centres the first frame on (iX, iY). With iX 100, a top-line width of 40, iY 80 and a
        ' left-line height of 30, the left line goes to Left 80 and Top 65.
        RCT(12).Top = iY - RCT(12).Height / 2
        RCT(12).Left = iX - RCT(9).Width / 2

        RecActv()

    End Sub
    Public Sub Cadre()

        ' Builds the second frame from RCT(16), its left line. The top and right lines start at
        ' its top, and the bottom line sits one left-line height below.
        RCT(13).Top = RCT(16).Top
        RCT(13).Left = RCT(16).Left
        RCT(14).Top = RCT(16).Top
        RCT(14).Left = RCT(16).Left + RCT(13).Width
        RCT(15).Left = RCT(16).Left
        RCT(15).Top = RCT(16).Top + RCT(16).Height

    End Sub
    Public Sub RecOncadre()

        ' Centres each handle on a corner or edge midpoint of the second frame, clockwise from the
        ' top-left.
        RCT(1).Left = RCT(13).Left - RCT(1).Width / 2
        RCT(1).Top = RCT(13).Top - RCT(1).Height / 2
        RCT(2).Left = (RCT(16).Left + RCT(14).Left) / 2 - RCT(2).Width / 2
        ' Later handles reuse the Top or Left of handles 1 and 3, so those two are placed first.
        ' Handles stay centred only if they all share one size.
        RCT(2).Top = RCT(1).Top
        RCT(3).Left = RCT(14).Left - RCT(3).Width / 2
        RCT(3).Top = RCT(1).Top
        RCT(4).Left = RCT(3).Left
        RCT(4).Top = (RCT(13).Top + RCT(15).Top) / 2 - RCT(4).Height / 2
        RCT(5).Left = RCT(3).Left
        RCT(5).Top = RCT(15).Top - RCT(5).Height / 2
        RCT(6).Left = RCT(2).Left
        RCT(6).Top = RCT(5).Top
        RCT(7).Left = RCT(1).Left
        RCT(7).Top = RCT(5).Top
        RCT(8).Left = RCT(1).Left
        RCT(8).Top = RCT(4).Top

    End Sub
    Public Sub CadreHL(ByVal xCntr As Integer, ByVal yCntr As Integer, ByVal hCdr As Integer, ByVal lCdr As Integer)

        ' The centre is given in PicMain's coordinates, so PicMain's offset is added. With
        ' PicMain.Left 10, xCntr 200 and lCdr 100, the left line goes to 160.
        RCT(16).Left = PicMain.Left + (xCntr - lCdr / 2)
        RCT(16).Top = PicMain.Top + (yCntr - hCdr / 2)
        RCT(13).Width = lCdr
        RCT(15).Width = lCdr
        RCT(14).Height = hCdr
        RCT(16).Height = hCdr
        ' Cadre must run before RecOncadre, because the handles are placed from the line positions
        ' that Cadre sets.
        Cadre()
        RecOncadre()

    End Sub

    Public Sub RestaureTaille(ByVal iRct As Integer)

        ' Resets the chosen RCT entry to the first frame's size: width from its top line and
        ' height from its right line.
        RCT(iRct).Width = RCT(9).Width
        RCT(iRct).Height = RCT(10).Height

    End Sub

End Class
