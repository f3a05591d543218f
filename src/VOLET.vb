''' <summary>
''' Runs a step-by-step procedure on frmMain9 from picture buttons Image1B to Image5B, with _LB_0 as
''' a second way to start step 1. Each step handler checks a completion flag on frmMain9, calls
''' frmMain9's routines for that step and then sets its own flag. The flags fix the order: step 1
''' sets iEtape1, which steps 2 and 3 need; step 3 sets iEtape3, which step 4 needs; step 4 sets
''' iEtape5, which step 5 needs. Each step moves the LActive image onto its _LB_ marker and clears
''' the others. It paints its own button with ImageABv and earlier buttons with ImageABr, and
''' disables those earlier buttons.
''' </summary>
Public Class VOLET
    ''' <summary>
    ''' Clicks on Combo1, Combo2, ComboBox1, Button4 and Label2 all end in this same Message.Show
    ''' call, so clicking any of these controls brings Message up.
    ''' </summary>
    Private Sub Combo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.Click
        Message.Show()
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged

    End Sub

    Private Sub Combo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.Click
        Message.Show()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged

    End Sub

    Private Sub Image1B_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image1B.Click
        ' Any runtime error jumps to the empty label and ends the handler quietly. Changes already
        ' made to frmMain9 or the markers stay in place. Every step handler uses this pattern.
        On Error GoTo err_Image1B_Click

        frmMain9.QuittLaLigne()

        frmMain9.WebBrowser1.Visible = False

        ABB.Lguid.Text = frmMain9.sHelp4
        ' iThisStep grows on every click, so clicking step 1 twice adds 2.
        frmMain9.iThisStep = frmMain9.iThisStep + 1

        _LB_0.Image = LActive.Image
        _LB_5.Image = Nothing
        _LB_3.Image = Nothing
        _LB_2.Image = Nothing
        _LB_1.Image = Nothing
        _LB_4.Image = Nothing

        frmMain9.iEtape1 = 1
        Image1B.Image = ImageABv.Image
        frmMain9.iDcmnc(1)
        frmMain9.IDot()
        frmMain9.iLne(1)
        Cursor = Cursors.Default
        Exit Sub

err_Image1B_Click:

    End Sub

    ''' <summary>
    ''' Runs the same sequence as Image1B_Click, except that WebBrowser1 is not hidden, so the
    ''' marker label can also start step 1.
    ''' </summary>
    Private Sub _LB_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LB_0.Click

        On Error GoTo err_LB_0_Click

        frmMain9.QuittLaLigne()

        ABB.Lguid.Text = frmMain9.sHelp4
        frmMain9.iThisStep = frmMain9.iThisStep + 1

        _LB_0.Image = LActive.Image
        _LB_5.Image = Nothing
        _LB_3.Image = Nothing
        _LB_2.Image = Nothing
        _LB_1.Image = Nothing
        _LB_4.Image = Nothing

        frmMain9.iEtape1 = 1
        Image1B.Image = ImageABv.Image
        frmMain9.iDcmnc(1)
        frmMain9.IDot()
        frmMain9.iLne(1)
        Cursor = Cursors.Default
        Exit Sub

err_LB_0_Click:

    End Sub

#Region "Etape=2===="
    Private Sub Image2B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image2B.Click

        On Error GoTo err_Image2B_Click

        ' If step 1 has not run, the message is shown and nothing else changes.
        If frmMain9.iEtape1 <> 1 Then

            MsgBox(frmMain9.sMsgEtape1)

            Exit Sub
        End If

        frmMain9.GoToEtape(2)

        ABB.Lguid.Text = frmMain9.sHelp5

        ' iPougeGuid is 1 during steps 2 and 5 and 0 during steps 3 and 4.
        frmMain9.iPougeGuid = 1

        _LB_1.Image = LActive.Image
        _LB_5.Image = Nothing
        _LB_3.Image = Nothing
        _LB_2.Image = Nothing
        _LB_4.Image = Nothing
        _LB_0.Image = Nothing
        frmMain9.iEtape2 = 1

        Image1B.Image = ImageABr.Image
        ' With Image1B and _LB_0 disabled, step 1 cannot run again, so iThisStep is not bumped
        ' again and iEtape1 is not set a second time.
        Image1B.Enabled = False
        Image2B.Image = ImageABv.Image
        _LB_0.Enabled = False

        frmMain9.iLneC(1)

        Exit Sub

err_Image2B_Click:

    End Sub

#End Region

#Region "Etape=3===="
    Private Sub Image3B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image3B.Click

        On Error GoTo err_Image3B_Click

        ' Only iEtape1 is checked, so step 3 can follow step 1 directly and skip step 2.
        If frmMain9.iEtape1 <> 1 Then

            MsgBox(frmMain9.sMsgEtape1)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' The wait cursor is reset at the error label below. Normal flow also reaches that label,
        ' because no Exit Sub comes before it, so the cursor is restored on both success and
        ' failure.
        Cursor = Cursors.WaitCursor
        ABB.Lguid.Text = frmMain9.sHelp6

        frmMain9.Nettoi()

        frmMain9.GoToEtape(3)
        frmMain9.iPougeGuid = 0

        frmMain9.iEtape3 = 1
        Image1B.Image = ImageABr.Image
        Image2B.Image = ImageABr.Image
        Image3B.Image = ImageABv.Image

        Image1B.Enabled = False
        Image2B.Enabled = False

        _LB_2.Image = LActive.Image
        _LB_5.Image = Nothing
        _LB_3.Image = Nothing
        _LB_4.Image = Nothing
        _LB_1.Image = Nothing
        _LB_0.Image = Nothing
        _LB_0.Enabled = False
        _LB_1.Enabled = False

        frmMain9.Smooth()

        frmMain9.TestXY1()

        frmMain9.EcarteButton()

        ' Val reads only the leading number of the combo text. For example, "3" gives 3 and "2,5"
        ' gives 2, while text that starts with no digit gives 0. The result is stored in
        ' iCoefLissage.
        frmMain9.iCoefLissage = Val(ComboBox1.Text)
        frmMain9.iLissage = 1
        frmMain9.iLissage2 = 1

        frmMain9.LBLW.Visible = True
        frmMain9.LBLE.Visible = True
        frmMain9.LBLN.Visible = True
        frmMain9.LBLS.Visible = True

        ABB.Lguid.Text = frmMain9.sHelp7

        If frmMain9.iLissage = 1 Then
            Label2.Text = frmMain9.sTxtLiss
            Button4.Text = frmMain9.sBtnLiss
            ComboBox1.Visible = True
        Else
            Label2.Text = frmMain9.sTxtDeplace
            Button4.Text = frmMain9.sBtnDeplace
            ComboBox1.Visible = False
        End If

err_Image3B_Click:
        Cursor = Cursors.Default

    End Sub
#End Region

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Keeps iCoefLissage matched to ComboBox1 after step 3 has set it. It uses the same Val
        ' parsing, so text that is not numeric gives 0.
        frmMain9.iCoefLissage = Val(ComboBox1.Text)

    End Sub

#Region "Etape=4===="
    ''' <summary>
    ''' Switches between two modes based on iLissage. When it is 1, ComboBox1 is hidden, iLissage
    ''' becomes 0, iEtape4 becomes 1, iPCorr1 becomes 15, the marker moves to _LB_5 and DisableBox
    ''' is called. For any other value, the coefficient is read again, both iLissage flags are set
    ''' to 1, the four LBL labels are shown and EnableBox is called. In both branches, Label2 and
    ''' Button4 get the text and image for the new mode.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If frmMain9.iLissage = 1 Then

            ComboBox1.Visible = False
            Button4.Image = Image4.Image
            frmMain9.iLissage = 0
            frmMain9.iEtape4 = 1
            _LB_5.Image = LActive.Image
            _LB_4.Image = Nothing
            _LB_3.Image = Nothing
            _LB_2.Image = Nothing
            _LB_1.Image = Nothing
            _LB_0.Image = Nothing
            frmMain9.iPCorr1 = 15
            Label2.Text = frmMain9.sTxtDeplace
            Button4.Text = frmMain9.sBtnDeplace
            frmMain9.DisableBox()
        Else
            ComboBox1.Visible = True
            Button4.Image = Image5.Image
            frmMain9.iCoefLissage = Val(ComboBox1.Text)
            frmMain9.iLissage = 1
            frmMain9.iLissage2 = 1

            frmMain9.LBLW.Visible = True
            frmMain9.LBLE.Visible = True
            frmMain9.LBLN.Visible = True
            frmMain9.LBLS.Visible = True
            Label2.Text = frmMain9.sTxtLiss
            Button4.Text = frmMain9.sBtnLiss
            frmMain9.EnableBox()
        End If
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Message.Show()
    End Sub

    Private Sub Image4B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image4B.Click

        On Error GoTo err_Image4B_Click

        ' Step 4 needs iEtape3, and only Image3B_Click sets that flag.
        If frmMain9.iEtape3 <> 1 Then
            MsgBox(frmMain9.sMsgEtape2)

            Exit Sub
        End If

        ' iLigneC and iPCorr1 are zeroed before GoToEtape(4) runs, which clears the 15 that
        ' Button4_Click may have left in iPCorr1.
        frmMain9.iLigneC = 0
        frmMain9.iPCorr1 = 0
        frmMain9.GoToEtape(4)

        frmMain9.DisableBox()
        frmMain9.ApprocheButton()

        ABB.Lguid.Text = frmMain9.sHelp8

        frmMain9.iPougeGuid = 0
        _LB_3.Image = LActive.Image
        _LB_5.Image = Nothing
        _LB_4.Image = Nothing
        _LB_2.Image = Nothing
        _LB_1.Image = Nothing
        _LB_0.Image = Nothing

        frmMain9.iEtape5 = 1

        ' Combo1 and Combo2 stay locked from this point on, because nothing in this class enables
        ' them again.
        Combo1.Enabled = False
        Combo2.Enabled = False

        Image1B.Image = ImageABr.Image
        Image2B.Image = ImageABr.Image
        Image3B.Image = ImageABr.Image
        Image3B1.Image = ImageABr.Image
        Image4B.Image = ImageABv.Image

        Image1B.Enabled = False
        Image2B.Enabled = False
        Image3B.Enabled = False
        Image3B1.Enabled = False

        _LB_0.Enabled = False
        _LB_1.Enabled = False
        _LB_2.Enabled = False

        frmMain9.regEch()

        Exit Sub

err_Image4B_Click:

    End Sub
#End Region

#Region "Etape=5===="
    Private Sub Image5B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image5B.Click

        On Error GoTo err_Image5B_Click

        If frmMain9.iEtape5 <> 1 Then
            MsgBox(frmMain9.sMsgEtape3)

            Exit Sub
        End If

        frmMain9.GoToEtape(5)

        frmMain9.iPougeGuid = 1
        ' Step 5 blanks the help text instead of showing one of the sHelp strings.
        ABB.Lguid.Text = ""
        _LB_4.Image = LActive.Image
        _LB_5.Image = Nothing
        _LB_3.Image = Nothing
        _LB_2.Image = Nothing
        _LB_1.Image = Nothing
        _LB_0.Image = Nothing

        frmMain9.iEtape6 = 1

        Image1B.Image = ImageABr.Image
        Image2B.Image = ImageABr.Image
        Image3B.Image = ImageABr.Image
        Image3B1.Image = ImageABr.Image
        Image4B.Image = ImageABr.Image
        Image5B.Image = ImageABv.Image

        Image1B.Enabled = False
        Image2B.Enabled = False
        Image3B.Enabled = False
        Image3B1.Enabled = False
        Image4B.Enabled = False
        _LB_0.Enabled = False
        _LB_1.Enabled = False
        _LB_2.Enabled = False
        _LB_3.Enabled = False

        ' EchelPhys2 is opened with Show rather than ShowDialog, so this handler returns at once
        ' while that form stays open.
        EchelPhys2.Show()

        Exit Sub

err_Image5B_Click:

    End Sub
#End Region

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Label3 and Button7 are hidden together, so the notice can be dismissed once; nothing in
        ' this class shows them again.
        Label3.Visible = False
        Button7.Visible = False
    End Sub

    Private Sub VOLET_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        Message.Show()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Message.Show()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Until frmMain9.bWasLoaded is True, changing these radio buttons does nothing, so check
        ' changes made while the forms are still setting up cannot switch the language.
        If frmMain9.bWasLoaded Then

            ' RadioButton3 selects language 1, RadioButton1 selects 2 and RadioButton2 selects 3.
            ' iLanguage and ChooseLNG always receive the same number.
            frmMain9.iLanguage = 2

            frmMain9.ChooseLNG(2)
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If frmMain9.bWasLoaded Then

            frmMain9.iLanguage = 3

            frmMain9.ChooseLNG(3)
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If frmMain9.bWasLoaded Then

            frmMain9.iLanguage = 1

            frmMain9.ChooseLNG(1)
        End If
    End Sub
End Class
