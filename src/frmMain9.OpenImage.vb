' Sets the English interface texts, turns a mouse position into physical coordinates, and loads an
' image file to digitize. ChooseLNG picks a language routine from iLanguage. That routine writes
' captions and tooltips on the other forms, and also fills the guide and message strings that
' later code reads, so it must run before those strings are shown. Opening an image advances the
' step and reads the file through CopyOut. It then renders the picture onto Bm2 at PicMain's size,
' lines VOLET.PicMain1 up with PicMain and calls CalculScales. ToPhys chains three linear maps
' from the mouse position to physical values and shows the result in pointinfo.
Imports System.IO
Partial Friend Class frmMain9
    Inherits System.Windows.Forms.Form
    Private Structure AsShape
        Dim Left As Single, Top As Single, Width As Single, Height As Single
    End Structure
    Private Structure AsLine
        Dim X1 As Single, X2 As Single, Y1 As Single, Y2 As Single
    End Structure
    ''' <summary>
    ''' Writes straight into controls of other forms through their default instances, and into
    ''' string fields read later as guide and message text. A text already copied into a control
    ''' elsewhere changes only when that code reads the field again.
    ''' </summary>
    Sub LNGEnglish()
        ' This caption is assigned again further down, and the later text is the one that stays;
        ' VOLET.Label10 is likewise set twice.
        pointinfo.GroupBox3.Text = "Run Time digitalization "
        VOLET.Label10.Text = "Dr. Jean Martin"
        sHelpAide = "\TelsazaEng.html"
        Message1.Label1.Text = " Thank you for using our application Telsaza. This is a reduced version. With this version you can digitize your curves and write the results in a data file (the points coordinates  are in the physical scale); but your are strongly recommended to use the professional edition for the following reasons (see on our site if the professional edition is always free):"
        Message1.Label2.Text = "I. When you scan an image it is very difficult to obtain an image not turned (inclined). With the professional edition; this error would be corrected automatically."
        Message1.Label3.Text = "IV. With the professional edition you can digitize an image does not having an upright coordinates system. "
        Message1.Label4.Text = "II. With the professional edition the application search the curve automatically. "
        Message1.Label5.Text = "III. With the professional edition you can digitize several curves in the same time."
        Message1.Button1.Text = "Close this window"
        Message1.Button2.Text = "Command the professional edition"
        Message.Label1.Text = "Operation reserved for the professional edition"
        Message.Label5.Text = " To command your professional edition. Just copy the text below and send it to the address: jmartin@mail.example : if this address is no longer valid please find the new one on my site. "
        Message.Button2.Text = "Close"
        ' Message is the window Message1's second button opens, so it carries the same ordering
        ' text as Message.
        Message.Label5.Text = " To command your professional edition. Just copy the text below and send it to the address: jmartin@mail.example : if this address is no longer valid please find the new one on my site. "
        Message.Button2.Text = "Close"
        ABB.ToolStripLabel1.Text = "Show help windows"
        ABB.ToolStripLabel1.ToolTipText = "Show help windows"
        pointinfo.GroupBox3.Text = "   Physical measurement"
        pointinfo.Text = "Physical coordinates"
        sHelp1 = "Size of rectangle: "
        sHelp2 = ". Resolution : "
        sHelp19 = ". One can go directly to the first step I."
        sHelp3 = "Open the image file to be digitized"
        sHelp4 = "Mark a points on the curve  - double clics to finish"
        sHelp5 = "You can now correct the points position or  go to the next step"
        sHelp6 = "Computations..."
        sHelp7 = "Note the new intermeriaries steps; used to improve the quality (could be exceeded)"
        sHelp8 = "Mark 2 points on the OX axe and 2 other points on the  OY axe. Be precise"
        sHelp9 = "Hence for; you can know  the point coordinates in the physycal scale by clecking on the figure"
        ' Shown in the guide bar right after an image is opened.
        sHelp10 = "You can modifie the [by default] values (8 the rectangle size,4 the resolution) or one can go directly at the first step I"
        sHelp11 = "Error when opening the image file"
        sHelp12 = "Continue or go to the next step"
        sHelp13 = "1st point on OX[OK]--> mark the 2nd point on OX"
        sHelp14 = "2nd  point on  OX[OK]--> mark the 1st point on OY"
        sHelp15 = "1st point on OY[OK]--> mark the 2nd point on OY"
        sHelp16 = "2nd point on OY[OK]. go to the step V"
        sHelp17 = "One can correct the points position or go directly to the next step"
        sHelp18 = sHelp8
        MSg9 = "You have to copy a portion of image to pasted"
        ABB.TéléchargeruneimageToolStripMenuItem.Text = "File"
        ABB.OuvriruneimageToolStripMenuItem.Text = "Open"
        ABB.colImg.Text = "Paste"
        ABB.MiseàjourToolStripMenuItem1.Text = "Update"
        ABB.MiseàjourToolStripMenuItem.Text = "Update"
        ABB.RestaurerlincienstatusToolStripMenuItem.Text = "Restaur the old virsion"
        ABB.AideToolStripMenuItem.Text = "Help"
        ABB.ContenantToolStripMenuItem.Text = "Contenance"
        ABB.AproposToolStripMenuItem.Text = "About"
        ABB.ToolStripButton1.ToolTipText = "Open image file"
        ABB.ToolStripButton2.ToolTipText = "paste image"
        ABB.ToolStripButton3.ToolTipText = "Default windows position"
        ABB.ToolStripButton4.ToolTipText = "Help"
        ABB.ToolStripButton5.ToolTipText = "About"
        ABB.FenêtreToolStripMenuItem.Text = "Windows"
        ABB.PositionpardéfautToolStripMenuItem.Text = "Default windows position"
        AIDE.Text = "Help"
        sHLP = "Telsaza(R): An application written  by Jean  Martin (jmartin@mail.example). Dont hestate to ask me by mail for all quetions concerning the , programe functionality,  activation ...etc.thanks."
        sTxtLiss = " Smoothing..."
        sBtnLiss = "Change to desplacing"
        sTxtDeplace = " Desplacing..."
        sBtnDeplace = "Change to smoothing"
        ' iLissage = 1 shows the smoothing label, offers a switch to displacing and shows
        ' ComboBox1. Any other value shows the displacing texts and hides ComboBox1. Running this
        ' again after the mode changes keeps the label and the button matching the mode.
        If iLissage = 1 Then
            VOLET.Label2.Text = sTxtLiss
            VOLET.Button4.Text = sBtnLiss
            VOLET.ComboBox1.Visible = True
        Else
            VOLET.Label2.Text = sTxtDeplace
            VOLET.Button4.Text = sBtnDeplace
            VOLET.ComboBox1.Visible = False
        End If
        sMsgEtape1 = "Dont burn the  steps,pls return to step I"
        sMsgEtape2 = "Dont burn the  steps,pls return to step III"
        sMsgEtape3 = "Dont burn the  steps,pls return to step IV"
        sMsgFin = "Digitalization ends with success "
        Me.Text = "Telsaza"
        frmMain8.Text = "About"
        VOLET.Label10.Text = "Dr Jean Martin"
        ABB.QuitterToolStripMenuItem.Text = "Exit"
    End Sub

    Private Sub Frame1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub PicInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub _LB_0_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub _LB_1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub _LB_2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub _LB_3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub _LB_4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Maps a mouse position to physical coordinates in three stages, all in Double: a full affine
    ''' map with the R coefficients, a second one with the D coefficients, then a per-axis scale and
    ''' offset with the P coefficients, where x no longer depends on y. Example: with both affine
    ''' maps at identity, AxP = 2 and CxP = -10, xMs = 15 gives xCn = 2*15 - 10 = 20.
    ''' </summary>
    Public Sub ToPhys(ByVal xMs As Single, ByVal yMs As Single)
        Dim xC1 As Double, yC1 As Double, xC2 As Double, yC2 As Double
        xC1 = AxR * xMs + BxR * yMs + CxR
        yC1 = AyR * xMs + ByR * yMs + CyR
        xC2 = AxD * xC1 + BxD * yC1 + CxD
        yC2 = AyD * xC1 + ByD * yC1 + CyD
        Dim xCn As Double, yCn As Double
        xCn = AxP * xC2 + CxP
        yCn = AyP * yC2 + CyP
        ' ToString uses the current culture, so the decimal separator follows system settings;
        ' each call overwrites the label.
        pointinfo.Label5.Text = "x: " + xCn.ToString() + "               y: " + yCn.ToString()
    End Sub
    Public Sub ToPhysA(ByVal xMs As Single, ByVal yMs As Single)

    End Sub
    Private Sub GroupBox3_MouseMoveK(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub MainMenu1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OuvriruneimageToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The combos are enabled, iThisStep is increased and GoToEtape(1) runs before the dialog
    ''' opens, so these take effect even when the user cancels.
    ''' </summary>
    Private Sub OuvriruneimageToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As System.IO.FileStream
        Dim Gr As Graphics
        Dim OpenFileDialog As OpenFileDialog = New OpenFileDialog()
        Dim rect1 As Rectangle
        Dim SaveFileDialog As SaveFileDialog = New SaveFileDialog()
        VOLET.Combo1.Enabled = True
        VOLET.Combo2.Enabled = True
        iThisStep = iThisStep + 1
        QuittLaLigne()

        GoToEtape(1)
        ' With Multiselect on, FileName still gives only the first chosen file, and that is the
        ' only one loaded.
        OpenFileDialog.Multiselect = True
        ' The first filter entry groups every accepted extension and is the one selected when the
        ' dialog opens.
        OpenFileDialog.Filter = "الصور المعتمدة|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|" + _
                                "Bitmap (*.bmp)|*.bmp|" + _
                                "JPEG image (*.jpg)|*.jpg|" + _
                                "Gif image (*.gif)|*.gif|" + _
                                "Tif image (*.tif;*.tiff)|*.tif;*.tiff|" + _
                                "PNG image (*.png)|*.png|" + _
                               "Windows metafile (*.wmf)|*.wmf"

        OpenFileDialog.FileName = " "
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then
        Else
            Me.Refresh()
            sFileName = OpenFileDialog.FileName
            ' CopyOut closes this stream, so no handle stays open on the picked file.
            f = New System.IO.FileStream(sFileName, FileMode.Open, FileAccess.Read)
            VOLET.PicMain1.Image = CopyOut(f)
            ' SaveFileDialog is never shown and only carries a name: the picked file name without
            ' folder or extension, so it resolves against the current directory when used below.
            SaveFileDialog.FileName = Path.GetFileNameWithoutExtension(sFileName)
            ' The extension test is case-sensitive, so a name ending in .WMF takes the other
            ' branch. A metafile is written out as a TIFF under that bare name, replacing any
            ' existing file of that name, and is read back as a bitmap.
            If OpenFileDialog.FileName.EndsWith(".wmf") Then
                If System.IO.File.Exists(SaveFileDialog.FileName) Then Microsoft.VisualBasic.FileSystem.Kill(SaveFileDialog.FileName)
                sFileName = SaveFileDialog.FileName

                VOLET.PicMain1.Image.Save(sFileName, System.Drawing.Imaging.ImageFormat.Tiff)
                ' Read through memory, so that the copy is not held open and can be deleted at the
                ' next open.
                PicMain.BackgroundImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(sFileName)))

                VOLET.PicMain1.BackgroundImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(sFileName)))

            Else

                PicMain.BackgroundImage = VOLET.PicMain1.Image
                VOLET.PicMain1.BackgroundImage = VOLET.PicMain1.Image
                ' Sending the image to the clipboard and reading it back in Bitmap format gives
                ' both boxes bitmap backgrounds; whatever the clipboard held before is replaced.
                Clipboard.SetDataObject(PicMain.BackgroundImage)

                If Clipboard.GetDataObject.GetDataPresent(DataFormats.Bitmap) Then
                    PicMain.BackgroundImage = Clipboard.GetDataObject.GetData(DataFormats.Bitmap)
                    VOLET.PicMain1.BackgroundImage = Clipboard.GetDataObject.GetData(DataFormats.Bitmap)

                Else
                    ' Only iLanguage 1 to 3 show a message. The backgrounds set just above remain,
                    ' so drawing onto Bm2 still goes ahead.
                    Select Case iLanguage
                        Case 1
                            MsgBox("le 'Clipboard' ne contient pas de bitmap!", 0)
                        Case 2
                            MsgBox("لا تحتوي الحافظة على صورة ", 0)
                        Case 3
                            MsgBox("The Clipboard doesn't contain a bitmap!", 0)
                    End Select
                End If
            End If

            ' The image is stretched to fill a rectangle of PicMain's size, drawn from the
            ' top-left of Bm2. For example, a 1600 x 1200 picture in an 800 x 600 box is drawn at
            ' half scale both ways. Bm2 must already exist here.
            rect1 = New Rectangle(0, 0, PicMain.Width, PicMain.Height)
            Gr = Graphics.FromImage(Bm2)

            Gr.DrawImage(PicMain.BackgroundImage, rect1)
            Gr.Dispose()
            PicMain.BackgroundImage = Bm2

            ' With layout None the background is drawn unscaled from the top-left, and giving
            ' PicMain1 PicMain's bounds keeps the two boxes over the same area.
            VOLET.PicMain1.BackgroundImageLayout = ImageLayout.None
            VOLET.PicMain1.Width = PicMain.Width
            VOLET.PicMain1.Left = PicMain.Left
            VOLET.PicMain1.Top = PicMain.Top
            VOLET.PicMain1.Height = PicMain.Height

            ' Runs once both boxes have their final size and image.
            CalculScales()
            ABB.Lguid.Text = sHelp10

        End If
        ' Both dialogs are disposed whether or not the user confirmed.
        OpenFileDialog.Dispose() : SaveFileDialog.Dispose()
    End Sub

    ''' <summary>
    ''' The picture in the stream, copied out of it; the stream is closed, even when reading fails.
    ''' </summary>
    Public Function CopyOut(ByVal s As Stream) As Image
        Try
            ' An image from FromStream needs its stream for its whole life. A Bitmap copy is
            ' therefore returned, and Using disposes the stream-backed image before the stream is
            ' closed.
            Using img As Image = Image.FromStream(s)
                Return New Bitmap(img)
            End Using
        Finally
            s.Close()
        End Try
    End Function

    Private Sub StepIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StepIIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StepVToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StepIVToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StepIIIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Public Sub DataSaveRT()

    End Sub

    ''' <summary>
    ''' Selection reads the form's iLanguage field: 1, 2 and 3 each run one language routine, and
    ''' any other value leaves all texts as they are.
    ''' </summary>
    Public Sub ChooseLNG(ByVal iL As Byte)
        Select Case iLanguage
            Case 1
                LNGFrancais()
            Case 2
                LNGarabic()
            Case 3
                LNGEnglish()
        End Select
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub
End Class
