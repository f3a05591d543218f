''' <summary>
''' Checks the program's state right after start, and the windows and texts that its menu items and
''' buttons bring up. Each test runs in a freshly loaded program, so the panes, languages and banner
''' start at their defaults. The serial test points FileSystemObject at a temporary machine id and
''' restores the system path in Finally, so later tests read the real file. The help and
''' locked-settings tests close or reuse windows inside one run, so each pass of a loop sees the
''' state the previous one left.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensThePanesAndTheNotice()
        Run(Sub()
                Assert.Same(App.ABB, App.VOLET.MdiParent)
                Assert.Same(App.ABB, App.frmMain9.MdiParent)
                Assert.True(App.VOLET.Visible And App.frmMain9.Visible And App.Message1.Visible)
                ' frmMain9 starts just right of VOLET, its left edge at VOLET's width.
                Assert.Equal(App.VOLET.Width, App.frmMain9.Left)
            End Sub)
    End Sub

    ''' <summary>
    ''' A drive serial number of -268435455 (from machine id f0000001…): sN turns "-" into 10 and
    ''' sums and subtracts the digits (12 -4 4 12 -5 -1 9 0 1 10), TCN adds 30 to the negative ones.
    ''' </summary>
    <Fact>
    Public Sub OrderButtonOpensTheOrderWindowWithTheSerial()
        Dim id = Path.GetTempFileName()
        File.WriteAllText(id, "f0000001d2c4404aaa1f6d2a48adfda4")
        ' The serial shown in the order window is derived from this file instead of the system's
        ' machine id.
        FileSystemObject.MachineIdFile = id
        Try
            Run(Sub()
                    App.Message1.Button2.PerformClick()
                    Assert.True(App.Message.Visible)
                    Assert.False(App.Message1.Visible)
                    ' The spaces after the label and the trailing space belong to the expected
                    ' text.
                    Assert.Contains("My serial number is:    12 26 4 12 25 29 9 0 1 10 ", App.Message.TextBox1.Text)
                End Sub)
        Finally
            FileSystemObject.MachineIdFile = "/etc/machine-id"
        End Try
    End Sub

    <Fact>
    Public Sub StartSetsTheCheckedLanguageAndTheButtonsChangeIt()
        Run(Sub()
                Assert.Equal("Mark a points on the curve  - double clics to finish", App.frmMain9.sHelp4)
                Assert.StartsWith(" Thank you for using", App.Message1.Label1.Text)
                Assert.Equal("File", App.ABB.TéléchargeruneimageToolStripMenuItem.Text)
                ' Setting Checked alone, with no click, switches every text to French.
                App.VOLET.RadioButton3.Checked = True
                Assert.Equal("Marquer des points sur la courbe. Double clics pour finir", App.frmMain9.sHelp4)
                Assert.StartsWith("Merci d'avoir choisit", App.Message1.Label1.Text)
                Assert.Equal("Fichier", App.ABB.TéléchargeruneimageToolStripMenuItem.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Mono's WebBrowser has no engine, so the pages that GoToEtape and Aide > Contents navigate
    ''' to are looked for where they point.
    ''' </summary>
    <Fact>
    Public Sub HelpPagesAreWhereTheHandlersNavigate()
        Run(Sub()
                For i = 1 To 5
                    ' The paths are built as the handlers build them, with a backslash after
                    ' StartupPath.
                    Assert.True(File.Exists(Application.StartupPath & "\TelsazaS" & i & ".html"))
                Next
                For Each language In {App.VOLET.RadioButton1, App.VOLET.RadioButton2, App.VOLET.RadioButton3}
                    language.Checked = True
                    ' Each language points Contents at its own page, held in sHelpAide.
                    App.ABB.ContenantToolStripMenuItem.PerformClick()
                    Assert.True(App.AIDE.Visible)
                    Assert.True(File.Exists(Application.StartupPath & App.frmMain9.sHelpAide))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAuthorsText()
        Run(Sub()
                App.ABB.AproposToolStripMenuItem.PerformClick()
                Assert.True(App.frmMain8.Visible)
                Assert.StartsWith(App.frmMain9.sHLP, App.frmMain8.Label1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DefaultPositionLaysThePanesSideBySideAgain()
        Run(Sub()
                For Each command As ToolStripItem In {App.ABB.PositionpardéfautToolStripMenuItem, App.ABB.ToolStripButton3}
                    ' The panes are moved away first, so that the command's effect can be seen.
                    App.VOLET.Location = New Point(300, 40)
                    App.frmMain9.Location = New Point(10, 90)
                    command.PerformClick()
                    Assert.Equal(New Point(0, 0), App.VOLET.Location)
                    Assert.Equal(New Point(App.VOLET.Width, 0), App.frmMain9.Location)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub BannerCloseButtonHidesTheBanner()
        Run(Sub()
                Assert.True(App.VOLET.Label3.Visible)
                App.VOLET.Button7.PerformClick()
                Assert.False(App.VOLET.Label3.Visible)
                Assert.False(App.VOLET.Button7.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' The reduced edition's settings open the order window and change nothing.
    ''' </summary>
    <Fact>
    Public Sub LockedSettingsOpenTheOrderWindow()
        Run(Sub()
                Dim v = App.VOLET
                ' Closing the order window after each click lets the next pass check that the
                ' window was not already open.
                For Each locked As Control In {v.Combo1, v.Combo2, v.ComboBox1, v.Label2, v.Button4}
                    Assert.False(App.Message.Visible)
                    Click(locked)
                    Assert.True(App.Message.Visible)
                    App.Message.Close()
                Next
                ' After all the clicks, the combo boxes, the segment count, the smoothing setting
                ' and the button text all keep their start values.
                Assert.Equal({"4", "8", "1"}, {v.Combo1.Text, v.Combo2.Text, v.ComboBox1.Text})
                Assert.Equal(0, App.frmMain9.nInterSeg)
                Assert.Equal(0, App.frmMain9.iLissage)
                Assert.Equal(App.frmMain9.sBtnDeplace, v.Button4.Text)
            End Sub)
    End Sub
End Class
