''' <summary>
''' Acts as the MDI frame that hosts frmMain9, VOLET and Message1 as child windows, lays them out
''' side by side, and forwards menu and toolbar commands to them. Opening an image hands the chosen
''' file's stream to frmMain9.CopyOut and shows the result in VOLET.PicMain1. A .wmf is then saved
''' as a TIFF copy, and any other format goes through the clipboard as a bitmap. The result is
''' drawn, stretched, onto frmMain9.Bm2, followed by a call to CalculScales. Most shared state lives
''' on frmMain9 (iThisStep, sFileName, iLanguage, bHelp). Each open or paste handler first closes
''' Message1 and AIDE, then calls QuittLaLigne and GoToEtape(1), and calls CalculScales last.
''' </summary>
Public Class ABB

    ''' <summary>
    ''' The End statement stops the whole program at once, so closing this frame ends the
    ''' application rather than only this window.
    ''' </summary>
    Private Sub ABB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub ABB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LInitialisation 
        frmMain9.MdiParent = Me
        frmMain9.Show()
        VOLET.MdiParent = Me
        VOLET.Show()
        ' Reglage runs before Message1 is placed, so the 40-pixel offset below is taken from
        ' frmMain9's final position, e.g. VOLET.Width 200 puts frmMain9.Left at 200 and
        ' Message1.Left at 240.
        Reglage()
        Message1.MdiParent = Me
        Message1.Left = frmMain9.Left + 40
        Message1.Top = frmMain9.Top + 40
        Message1.Show()


    End Sub

    Private Sub OuvriruneimageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuvriruneimageToolStripMenuItem.Click

        Dim OpenFileDialog1 As New OpenFileDialog
        Dim objImage_stream As System.IO.FileStream
        Dim grRef As Graphics
        Dim r As Rectangle
        Dim SaveFileDialog1 As New SaveFileDialog


        ' Preparing for a new image: the browser panel is hidden and VOLET's two combos become
        ' usable.
        frmMain9.WebBrowser1.Visible = False
        VOLET.Combo1.Enabled = True
        VOLET.Combo2.Enabled = True
        ' iThisStep only grows here and in the paste handlers; once it is non-zero the help
        ' commands call VaEnLigne2 instead of VaEnLigne.
        frmMain9.iThisStep += 1
        Message1.Close()
        Message1.Dispose()
        Message1.Close()
        AIDE.Close()

        frmMain9.QuittLaLigne()
        frmMain9.GoToEtape(1)

        ' With several files selected, FileName returns the first one, and that is the only file
        ' loaded.
        OpenFileDialog1.Multiselect = True

        ' iLanguage values 1, 2 and 3 pick the label of the first filter entry; any other value
        ' leaves the dialog's default filter.
        Select Case frmMain9.iLanguage

            Case 1
                OpenFileDialog1.Filter = "Fichiers d'image|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
            Case 2
                OpenFileDialog1.Filter = "الصور المعتمدة|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
            Case 3
                OpenFileDialog1.Filter = "Image Files|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"

        End Select

        OpenFileDialog1.FileName = " "

        ' On cancel the method returns, but the step counter, the closed windows and GoToEtape(1)
        ' above have already taken effect.
        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        Me.Refresh()

        ' sFileName is shared with frmMain9; in the .wmf branch it is replaced by the path of the
        ' TIFF copy.
        frmMain9.sFileName = OpenFileDialog1.FileName

        ' Permet de modifier la taille de l'image

        objImage_stream = New System.IO.FileStream(frmMain9.sFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        ' The open file stream is handed to frmMain9.CopyOut, and what it returns becomes
        ' VOLET.PicMain1's foreground image.
        VOLET.PicMain1.Image = frmMain9.CopyOut(objImage_stream)
        ' SaveFileDialog1 is never shown; it only holds a name with no folder and no extension,
        ' e.g. "C:\img\plan.wmf" gives "plan", so the copy is written relative to the current
        ' directory.
        SaveFileDialog1.FileName = System.IO.Path.GetFileNameWithoutExtension(frmMain9.sFileName)

        ' EndsWith here is case-sensitive, so a name ending in ".WMF" takes the clipboard branch.
        If OpenFileDialog1.FileName.EndsWith(".wmf") Then

            ' An existing copy from an earlier open is deleted before Save writes the new one.
            If System.IO.File.Exists(SaveFileDialog1.FileName) = True Then
                Kill(SaveFileDialog1.FileName)
            End If

            frmMain9.sFileName = SaveFileDialog1.FileName
            ' The metafile is rasterised into a TIFF file under the bare name, and that file is
            ' read back for both backgrounds.
            VOLET.PicMain1.Image.Save(frmMain9.sFileName, System.Drawing.Imaging.ImageFormat.Tiff)
            ' Read through memory, so that the copy is not held open and can be deleted at the next open.
            frmMain9.PicMain.BackgroundImage = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(frmMain9.sFileName)))
            VOLET.PicMain1.BackgroundImage = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(frmMain9.sFileName)))


        Else

            frmMain9.PicMain.BackgroundImage = VOLET.PicMain1.Image
            VOLET.PicMain1.BackgroundImage = VOLET.PicMain1.Image
            ' Putting the image on the clipboard and reading it back yields it in Bitmap format;
            ' if no bitmap comes back, both backgrounds keep the original image, a message is
            ' shown and the method carries on.
            Clipboard.SetDataObject(frmMain9.PicMain.BackgroundImage)
            If Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap) Then
                frmMain9.PicMain.BackgroundImage = Clipboard.GetDataObject().GetData(DataFormats.Bitmap)
                VOLET.PicMain1.BackgroundImage = Clipboard.GetDataObject().GetData(DataFormats.Bitmap)
            Else
                MsgBox("The Clipboard doesn't contain a bitmap!")
            End If

        End If

        ' Place l'image dans la figure 
        r = New Rectangle(0, 0, frmMain9.PicMain.Width, frmMain9.PicMain.Height)

        ' Bm2 is drawn over with the image stretched to PicMain's full size, and Bm2 itself then
        ' becomes PicMain's background.
        grRef = Graphics.FromImage(frmMain9.Bm2)
        grRef.DrawImage(frmMain9.PicMain.BackgroundImage, r)
        grRef.Dispose()
        frmMain9.PicMain.BackgroundImage = frmMain9.Bm2
        ' With layout None, VOLET.PicMain1 shows its background unscaled from the top-left, and it
        ' is then sized and placed to match PicMain.
        VOLET.PicMain1.BackgroundImageLayout = ImageLayout.None
        VOLET.PicMain1.Width = frmMain9.PicMain.Width
        VOLET.PicMain1.Left = frmMain9.PicMain.Left
        VOLET.PicMain1.Top = frmMain9.PicMain.Top
        VOLET.PicMain1.Height = frmMain9.PicMain.Height
        ' CalculScales runs only after both picture boxes have their final size and image.
        frmMain9.CalculScales()
        Me.Lguid.Text = frmMain9.sHelp10
    End Sub

    ''' <summary>
    ''' Paste path: same step preparation as opening a file, but frmMain9.ColerImage puts the image
    ''' in place instead of a file being read.
    ''' </summary>
    Private Sub colImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colImg.Click
        ' Etape de la définition des domaines
        VOLET.Combo1.Enabled = True
        VOLET.Combo2.Enabled = True
        frmMain9.WebBrowser1.Visible = False
        frmMain9.iThisStep += 1
        Message1.Close()
        Message1.Dispose()
        Message1.Close()
        AIDE.Close()

        frmMain9.QuittLaLigne()
        frmMain9.GoToEtape(1)
        ' Place l'image dans la figure
        frmMain9.ColerImage()
        frmMain9.CalculScales()
    End Sub

    Private Sub ContenantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContenantToolStripMenuItem.Click
        ' Help opens in the wide layout (any SizeAide argument other than 0); before any image has
        ' been opened or pasted iThisStep is 0 and VaEnLigne is used.
        AIDE.Show()
        SizeAide(1)
        If frmMain9.iThisStep = 0 Then

            frmMain9.VaEnLigne()
        Else

            frmMain9.VaEnLigne2()
        End If

    End Sub

    Private Sub AproposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AproposToolStripMenuItem.Click
        ' Personalisation 
        frmMain8.Show()
        frmMain9.sN()
        frmMain9.TCN()
        frmMain8.Label1.Text = (frmMain9.sHLP & "                                                              _______________________________________________________________       This computer program is protected by copyright law and international treaties. Unauthorized duplication or distribution of this program, or any portion of it, may result in severe civil or criminal penalties, and will be prosecuted to the maximum extent possible under the law.")

    End Sub

    Private Sub YToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YToolStripMenuItem.Click
        ' Sets frmMain9.IpriseColor to 1 and nothing else.
        frmMain9.IpriseColor = 1
    End Sub

    Private Sub Ouvriruneimage2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ouvriruneimage2ToolStripMenuItem.Click
        ' Uses frmMain9's own dialog, so the chosen name stays in
        ' frmMain9.OpenFileDialog1.FileName; an empty name returns at once.
        frmMain9.OpenFileDialog1.Filter = "Images|*.GIF;*.bmp;*.JPG; *.tif; *.ico  "
        frmMain9.OpenFileDialog1.ShowDialog()
        If frmMain9.OpenFileDialog1.FileName = "" Then Exit Sub
    End Sub
    Private Sub ResTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResTrace.Click
        ' Forwards to frmMain9.DrawiT1.
        frmMain9.DrawiT1()
    End Sub

    Private Sub Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enregistrer.Click
        ' Sauvegarder
        frmMain9.DataSave()


    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Default layout: VOLET at the top-left, frmMain9 to its right, five times wider and as tall,
    ''' with PicMain filling it; e.g. VOLET 200x500 gives frmMain9 1000x500 at left 200 and this
    ''' frame 1230x590.
    ''' </summary>
    Sub Reglage()
        ' Reglage du fenetre 
        VOLET.Top = 0
        VOLET.Left = 0
        frmMain9.Left = VOLET.Left + VOLET.Width
        frmMain9.Top = VOLET.Top
        frmMain9.Width = 5 * VOLET.Width
        frmMain9.Height = VOLET.Height
        frmMain9.PicMain.Left = 0
        frmMain9.PicMain.Top = 0
        frmMain9.PicMain.Width = frmMain9.Width
        frmMain9.PicMain.Height = frmMain9.Height
        Me.Width = VOLET.Width + frmMain9.Width + 30
        Me.Height = VOLET.Height + 90

        ' Reglage du fenetre d'aide en ligne 
        AIDE.Width = VOLET.Width
        AIDE.Height = VOLET.Width
        AIDE.Top = VOLET.Top + VOLET.Height - AIDE.Height
        AIDE.Left = VOLET.Left
        AIDE.WebBrowser1.Left = 0
        ' The browser is kept 10 pixels narrower than AIDE.
        AIDE.WebBrowser1.Width = AIDE.Width - 10
        AIDE.WebBrowser1.Height = AIDE.Height
        AIDE.WebBrowser1.Top = 0

    End Sub
    ' Reglage des fenetre nde l'aide en ligne
    Sub SizeAide(ByVal ISA As Byte)
        If ISA = 0 Then
            AIDE.Width = VOLET.Width
            AIDE.Height = VOLET.Width
            AIDE.Top = VOLET.Top + VOLET.Height - AIDE.Height
            AIDE.Left = VOLET.Left
            AIDE.WebBrowser1.Left = 0
            AIDE.WebBrowser1.Width = AIDE.Width - 10
            AIDE.WebBrowser1.Height = AIDE.Height
            AIDE.WebBrowser1.Top = 0

        Else
            AIDE.Width = VOLET.Width + frmMain9.Width
            AIDE.Height = VOLET.Height
            AIDE.Top = VOLET.Top
            AIDE.Left = VOLET.Left
            AIDE.WebBrowser1.Left = 0
            AIDE.WebBrowser1.Width = AIDE.Width - 10
            AIDE.WebBrowser1.Height = AIDE.Height
            AIDE.WebBrowser1.Top = 0


        End If

    End Sub

    ''' <summary>
    ''' Same sequence as the Open menu handler, except that Message1 is closed without being
    ''' disposed.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Lire une image 
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim objImage_stream As System.IO.FileStream
        Dim grRef As Graphics
        Dim r As Rectangle
        Dim SaveFileDialog1 As New SaveFileDialog


        VOLET.Combo1.Enabled = True
        VOLET.Combo2.Enabled = True
        frmMain9.WebBrowser1.Visible = False

        frmMain9.iThisStep += 1
        Message1.Close()
        AIDE.Close()

        frmMain9.QuittLaLigne()
        frmMain9.GoToEtape(1)

        OpenFileDialog1.Multiselect = True

        Select Case frmMain9.iLanguage

            Case 1
                OpenFileDialog1.Filter = "Fichiers d'image|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
            Case 2
                OpenFileDialog1.Filter = "الصور المعتمدة|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
            Case 3
                OpenFileDialog1.Filter = "Image Files|*.bmp;*.jpg;*.gif;*.tif;*.tiff;*.png;*.wmf|Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"


        End Select

        OpenFileDialog1.FileName = " "

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        Me.Refresh()
        frmMain9.sFileName = OpenFileDialog1.FileName

        ' Permet de modifier la taille de l'image

        objImage_stream = New System.IO.FileStream(frmMain9.sFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        VOLET.PicMain1.Image = frmMain9.CopyOut(objImage_stream)
        SaveFileDialog1.FileName = System.IO.Path.GetFileNameWithoutExtension(frmMain9.sFileName)

        If OpenFileDialog1.FileName.EndsWith(".wmf") Then

            If System.IO.File.Exists(SaveFileDialog1.FileName) = True Then
                Kill(SaveFileDialog1.FileName)
            End If

            frmMain9.sFileName = SaveFileDialog1.FileName
            VOLET.PicMain1.Image.Save(frmMain9.sFileName, System.Drawing.Imaging.ImageFormat.Tiff)
            frmMain9.PicMain.BackgroundImage = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(frmMain9.sFileName)))
            VOLET.PicMain1.BackgroundImage = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(frmMain9.sFileName)))


        Else

            frmMain9.PicMain.BackgroundImage = VOLET.PicMain1.Image
            VOLET.PicMain1.BackgroundImage = VOLET.PicMain1.Image
            Clipboard.SetDataObject(frmMain9.PicMain.BackgroundImage)
            If Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap) Then
                frmMain9.PicMain.BackgroundImage = Clipboard.GetDataObject().GetData(DataFormats.Bitmap)
                VOLET.PicMain1.BackgroundImage = Clipboard.GetDataObject().GetData(DataFormats.Bitmap)
            Else
                MsgBox("The Clipboard doesn't contain a bitmap!")
            End If

        End If

        ' Place l'image dans la figure 
        r = New Rectangle(0, 0, frmMain9.PicMain.Width, frmMain9.PicMain.Height)

        grRef = Graphics.FromImage(frmMain9.Bm2)
        grRef.DrawImage(frmMain9.PicMain.BackgroundImage, r)
        grRef.Dispose()
        frmMain9.PicMain.BackgroundImage = frmMain9.Bm2
        VOLET.PicMain1.BackgroundImageLayout = ImageLayout.None
        VOLET.PicMain1.Width = frmMain9.PicMain.Width
        VOLET.PicMain1.Left = frmMain9.PicMain.Left
        VOLET.PicMain1.Top = frmMain9.PicMain.Top
        VOLET.PicMain1.Height = frmMain9.PicMain.Height
        frmMain9.CalculScales()
        Me.Lguid.Text = frmMain9.sHelp10
    End Sub

    Private Sub PositionpardéfautToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionpardéfautToolStripMenuItem.Click
        Reglage()
    End Sub

    ''' <summary>
    ''' Same sequence as colImg_Click, starting a new step and letting ColerImage put the image in
    ''' place.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Coler une image 
        VOLET.Combo1.Enabled = True
        VOLET.Combo2.Enabled = True
        frmMain9.WebBrowser1.Visible = False

        frmMain9.iThisStep += 1
        Message1.Close()
        Message1.Dispose()
        Message1.Close()
        AIDE.Close()

        frmMain9.QuittLaLigne()
        frmMain9.GoToEtape(1)
        frmMain9.ColerImage()
        frmMain9.CalculScales()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Restores the default layout, as the menu command does.
        Reglage()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Same as the help menu command: wide help panel, with the page chosen by whether
        ' iThisStep is still 0.
        AIDE.Show()
        SizeAide(1)

        If frmMain9.iThisStep = 0 Then
            frmMain9.VaEnLigne()
        Else
            frmMain9.VaEnLigne2()
        End If
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Personalisation 
        frmMain8.Show()
        frmMain9.sN()
        frmMain9.TCN()
        frmMain8.Label1.Text = (frmMain9.sHLP & "                                                              _______________________________________________________________       This computer program is protected by copyright law and international treaties. Unauthorized duplication or distribution of this program, or any portion of it, may result in severe civil or criminal penalties, and will be prosecuted to the maximum extent possible under the law.")
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' frmMain9.bHelp follows the check box each time its state changes.
        frmMain9.bHelp = CheckBox1.Checked

    End Sub
End Class
