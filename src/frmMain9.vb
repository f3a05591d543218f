' Defines a fixed-size tool-window form holding a white picture box, a web browser, a timer, open
' and save dialogs and a set of bordered and blue-backed labels, all created by
' InitializeComponent with their layout and text applied from the form's resources. The
' class-level fields and arrays hold the working state that the form's routines share instead of
' passing it as arguments: step counters, point and curve buffers, colour samples, scale values
' and help and message strings. On Load, the language is read from VOLET's radio buttons before
' ChooseLNG runs. Then bWasLoaded is set, RecSiz, RecInitialise, sN and TCN are called in that
' order, the serial is copied and VOLET's check box is wired. Dispose releases the components
' container before handing off to the base form.
Imports System.Drawing.Drawing2D

Partial Friend Class frmMain9 : Inherits System.Windows.Forms.Form
    'DEBUT PARTIE DECLARATIONS ET VARIABLES
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Created inside the components container, so Dispose releases it together with Timer1 and
    ''' ToolTip2.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
#Region " DECLARATIONS "
    ''' <summary>
    ''' WithEvents lets Handles clauses in the form attach directly to these controls' events.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LBLN As System.Windows.Forms.Label
    Friend WithEvents LBLS As System.Windows.Forms.Label
    Friend WithEvents LBLE As System.Windows.Forms.Label
    Friend WithEvents LBLW As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RE As System.Windows.Forms.Label
    Friend WithEvents REN As System.Windows.Forms.Label
    Friend WithEvents RES As System.Windows.Forms.Label
    Friend WithEvents RS As System.Windows.Forms.Label
    Friend WithEvents RN As System.Windows.Forms.Label
    Friend WithEvents RWS As System.Windows.Forms.Label
    Friend WithEvents RWN As System.Windows.Forms.Label
    Friend WithEvents RW As System.Windows.Forms.Label
    ''' <summary>
    ''' Win32 MoveFileA import; the ANSI alias means both path strings are marshalled as ANSI text,
    ''' and a zero return signals failure.
    ''' </summary>
    Private Declare Function MoveFile Lib "kernel32" Alias "MoveFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String) As Int32
#End Region

#Region " VARIABLES "
    'variables    
    Public bHelp As Boolean
    ''' <summary>
    ''' Load sets this True after ChooseLNG and before RecSiz, so code reached from ChooseLNG still
    ''' sees False while code reached from RecSiz onward sees True.
    ''' </summary>
    Public bWasLoaded As Boolean
    Public sRunTimeFile As String
    Public sRunTimeFile1 As String
    Public sFNave As String
    Public Ser As String
    Public sHelp1 As String
    Public sHelp2 As String
    Public sHelp3 As String
    Public sHelp4 As String
    Public sHelp5 As String
    Public sHelp6 As String
    Public sHelp7 As String
    Public sHelp8 As String
    Public sHelp9 As String
    Public sHelp10 As String
    Public sHelp11 As String
    Public sHelp12 As String
    Public sHelp13 As String
    Public sHelp14 As String
    Public sHelp15 As String
    Public sHelp16 As String
    Public sHelp17 As String
    Public sHelp18 As String
    Public sHelp19 As String
    Public sHelpAide As String
    Public sAutour As String
    Public MSg9 As String
    Public bPointInfoShow As Boolean
    Public AxR As Double
    Public BxR As Double
    Public CxR As Double
    Public AyR As Double
    Public ByR As Double
    Public CyR As Double
    Public AxD As Double
    Public BxD As Double
    Public CxD As Double
    Public AyD As Double
    Public ByD As Double
    Public CyD As Double
    Public AxP As Double
    Public CxP As Double
    Public AyP As Double
    Public CyP As Double
    Public iCoordPhys As Byte
    Public sHLP As String
    Public sTxtLiss As String
    Public sBtnLiss As String
    Public sTxtDeplace As String
    Public sBtnDeplace As String
    Public sMsgEtape1 As String
    Public sMsgEtape2 As String
    Public sMsgEtape3 As String
    Public sMsgEtape4 As String
    Public iPougeGuid As Byte
    Public sMsgFin As String
    Public iLanguage As Integer
    Public kOp As Integer
    Public wPicInfo As Integer
    Public hPicInfo As Integer
    Public tPicInfo As Integer
    Public lPicInfo As Integer

    Public iDBLCLK As Short

    Public RecWT As Single
    Public RecHT As Single
    Public DefSin As Single
    Public DefCos As Single
    Public iSaut As Integer
    ''' <summary>
    ''' Allocated at 830 by 613 when the instance is constructed, right after MyBase.New and before
    ''' InitializeComponent; its size is fixed here and does not follow PicMain.
    ''' </summary>
    Public Bm2 As New Bitmap(830, 613)
    Public iHimg As Integer
    Public iWimg As Integer
    Public sFileName As String
    Public iEtape1A As Integer
    Public iEtape2A As Integer
    Public iEtape3A As Integer
    Public iEtape4A As Integer
    Public iEtape5A As Integer
    Public iPasDeplacement As Integer
    Public iMouveRect As Integer
    Public iMouseDwn As Integer
    Public HeightRect As Integer
    Public WidthRect As Integer
    Public xCentreRect As Integer
    Public yCentreRect As Integer
    Public iCasRect As Integer
    Dim crbColor As Color
    Public IpriseColor As Integer
    Dim ItypeColor As Integer

    Friend WithEvents EA As System.Windows.Forms.Label
    Friend WithEvents WA As System.Windows.Forms.Label
    Friend WithEvents NA As System.Windows.Forms.Label
    Friend WithEvents SA As System.Windows.Forms.Label
    Friend WithEvents LE As System.Windows.Forms.Label
    Friend WithEvents LW As System.Windows.Forms.Label
    Friend WithEvents LN As System.Windows.Forms.Label
    Friend WithEvents LS As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Added last to Controls, so it sits at the back of the z-order, behind the labels and the
    ''' browser wherever they overlap.
    ''' </summary>
    Friend WithEvents PicMain As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Added first to Controls, which puts it at the front of the z-order above every other control
    ''' on the form.
    ''' </summary>
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser

    ''' <summary>
    ''' VB array bounds are upper bounds, so RCT has 21 slots (0 to 20) and FMain 16 (0 to 15), all
    ''' Nothing until filled.
    ''' </summary>
    Dim RCT(20) As Label
    Dim FMain(15) As Form
    Dim snom As Form
    Dim sDirMain, ssn As String
    ''' <summary>
    ''' The single As Short applies to every name in the list, so all six are Short arrays of 101
    ''' elements, indices 0 to 100.
    ''' </summary>
    Dim nVsn(100), nVR(100), nVR1(100), nVR2(100), nVR3(100), nVR4(100) As Short
    Public nCsn As Short
    Dim iMgSn(100) As Short, ssl(100) As String, imgR(100) As Short
    Public sSymb As String
    Public sSymb1 As String
    Dim sSymbol(100) As String
    Public iActivation As Integer
    Public sSerial As String
    Public iThisStep As Integer
    Dim SglTimer1 As Single
    Public iLissage As Integer
    Public iLissTimer As Integer
    Public iLImage3B1 As Integer
    Public iLImage4B As Integer
    Public iLImage5B As Integer
    Public iTImage3B1 As Integer
    Public iTImage4B As Integer
    Public iTImage5B As Integer
    Public iL3B1 As Integer
    Public iL4B As Integer
    Public iL5B As Integer
    Public iT3B1 As Integer
    Public iT4B As Integer
    Public iT5B As Integer
    Public iLissage1 As Integer
    Public iLissage2 As Integer
    Public iCoefLissage As Single
    Dim sFile As String
    Public ScaleW As Single
    Public ScaleH As Single
    Public xFLiss As Integer
    Public xDLiss As Integer
    Public yDLiss As Integer
    Public yFLiss As Integer

    'arrays
    Private LineSeg(500) As AsLine
    Private RecHing1(500) As AsShape
    Public CurrentDir As String
    Public iTita, iShape, NmLn, iDplc As Short, sCDir1 As String
    Public dTimer1 As Single
    Public iCpoint2 As Short
    ''' <summary>
    ''' iEtape1 through iPCorr1 share the As Short clause; iCpoint carries its own Integer type.
    ''' </summary>
    Public iEtape1, iEtape2, iEtape3, iEtape4, iEtape5, iEtape6, iIntial, iPCorr, iPCorr1 As Short, iCpoint As Integer
    ''' <summary>
    ''' j2, m, k, l and X share As Object and are late-bound, while Y alone is Short.
    ''' </summary>
    Dim j2, m, k, l, X As Object, Y As Short
    Public iShow, iEcho, Ipoints As Short
    Public Hrctangl, Wrctangl As Single
    Public iFoisRetrace As Long
    Public Hrm, Wrm, Hrec, Wdrec As Single
    Public ImgRmLeft As Short, iPlus, iMoin, iRecVisible As Short, iRecVisible1, iRecVisible2 As Short
    Dim ShpColor As Short
    Dim LnShpColor, xDown, yDown, xUp, yUp, iDown, iDeltaL, iDeltaR, iDeltaT, iDeltaB, iDReltaL, iDReltaR, iDReltaT, iDReltaB, iAvant As Short
    Dim iDown1 As Short
    Public cInterv As Single
    Public iTimer As Short, iTimer1 As Single, iTimer2 As Short
    Dim sDrive(10) As String, sX01(10) As String
    Dim sFileTD As String, sFileTD1 As String, sFileTD2 As String, sFileTD3 As String, sFileTDO As String
    ''' <summary>
    ''' Four Single arrays of 20001 entries each, so one index from 0 to 20000 addresses all four
    ''' together.
    ''' </summary>
    Dim Xcourbe(20000) As Single, Ycourbe(20000) As Single, Xpixcrb(20000) As Single, Ypixcrb(20000) As Single
    Public iDeplacement As Short, iDeplacement1 As Short, LeftBorder As Short, Nmax As Short, xMinim As Single, xMaxim As Single, yMinim As Single, yMaxim As Single, Wox As Short, Hoy As Short, xPosee As Short, yPosee As Short, IDwidth As Short, IDwidthEch As Short, xE0C As Short, yE0C As Short
    Public imgLC As Short, imgWC As Short, imgTC As Short, imgHC As Short, iCouleurC As Short, IpntsC As Short, iCpntsC As Short, rCircleC As Short
    Dim sXvariable As Object, sYvariable As String, iDigCommence As Short
    Public j, i, j1 As Object, k1 As Short
    Dim Tita As Single
    Public xEchY1 As Single, yEchY1 As Single, xEchY2 As Single, yEchY2 As Single, xEchX1 As Single, yEchX1 As Single, xEchX2 As Single, yEchX2 As Single
    Public x1EchY1 As Single, y1EchY1 As Single, x1EchY2 As Single, y1EchY2 As Single, x1EchX1 As Single, y1EchX1 As Single, x1EchX2 As Single, y1EchX2 As Single, x1AEchY1 As Single, y1AEchY1 As Single, x1AEchY2 As Single, y1AEchY2 As Single, x1AEchX1 As Single, y1AEchX1 As Single, x1AEchX2 As Single, y1AEchX2 As Single, x2EchY1 As Single, y2EchY1 As Single, x2EchY2 As Single, y2EchY2 As Single, x2EchX1 As Single, y2EchX1 As Single, x2EchX2 As Single, y2EchX2 As Single
    ''' <summary>
    ''' All eleven names share As Short, so CosTita and SinTita hold whole numbers only.
    ''' </summary>
    Public CosTita, SinTita, nTpts, nInterSeg, iMouve, xMouve, yMouve, Yswap, Yswap1, Xswap, Xswap1 As Short
    ''' <summary>
    ''' xPt and yPt stop at index 1000 while xPt1, yPt1, iRefPt and Diff reach 21000, so an index
    ''' above 1000 fits only the larger arrays.
    ''' </summary>
    Dim xPt(1000) As Integer, yPt(1000) As Integer, xPt1(21000) As Integer, yPt1(21000) As Integer, iRefPt(21000) As Long, Diff(21000) As Long, MoyenDiff(1000) As Integer
    Public CoeffLissage As Single
    Dim iRefL1(21000) As Long, iRefL2(21000) As Long
    Dim xPt2A(21000) As Integer, yPt2A(21000) As Integer, xPt2(21000) As Integer, yPt2(21000) As Integer, xPt3(21000) As Single, yPt3(21000) As Single
    Dim iRpt(10000) As Integer, iGpt(10000) As Integer, iBpt(10000) As Integer, iRpt1(10000) As Integer, iGpt1(10000) As Integer, iBpt1(10000) As Integer
    Public iRptM, iGptM, iBptM As Short, iNumPoint, iLigneC, iLigneC1, iLigneC2, iLigne2, iLigne1 As Short
    Public Xposed, yposed, Xlosed, Ylosed As Integer, iLigne As Short
    Dim NumLine(300) As Short
    Public NumL As Short
    Public iDeb, iFin, jDeb, jFin, nXl, nYh, Dxl, Dyh As Short, Xpoint1, Ypoint1 As Short, iMptr, iDplc1, iValid As Short, Rmmz1, Rmmz2, Rmmz3, Rmmz4, Rmmz5, iPosed As Short, xPoint, yPoint As Short
    Public iRb, iCadre, Xdeb, Xfin, Ydeb, Yfin, Ncorbs As Short, i3Points As Short, i3Ps As Short, j3Ps As Short, iUp As Short
    ''' <summary>
    ''' Two-dimensional: first index 0 to 3, second 0 to 100, giving 4 × 101 = 404 Short entries per
    ''' array.
    ''' </summary>
    Dim iRcP(3, 100) As Short, iGcP(3, 100) As Short, iBcP(3, 100) As Short, iPoint(100) As Short
    Public Xpos As Short, Ypos As Short
    Dim icl(6) As Short, jdec, iRcolor, iGcolor, iBcolor As Short
    Dim iA1(5) As Short, iA2(5) As Short, iA3(5) As Short, i1, i2, i3, i4, ir, jr As Short
    ''' <summary>
    ''' All eight names share As Single, recl and recw included.
    ''' </summary>
    Dim symb1, symb2, symb3, symb4, symb5, symb6, recl, recw As Single
    Public iRechelle As Short
#End Region
    'FIN PARTIE DECLARATIONS ET VARIABLES

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Field initializers such as Bm2 run right after this call, so they are ready before
        ' InitializeComponent creates the controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts the program: the language of the checked VOLET button, the marker size, the frame
    ''' handles, the serial, and the echo box's handler.
    ''' </summary>
    Private Sub frmMain9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The checks run in sequence, so the last one that matches wins: RadioButton1 gives 2,
        ' RadioButton2 gives 3 and RadioButton3 gives 1. With none checked, iLanguage keeps its
        ' previous value, 0 on a fresh form.
        If VOLET.RadioButton1.Checked Then iLanguage = 2
        If VOLET.RadioButton2.Checked Then iLanguage = 3
        If VOLET.RadioButton3.Checked Then iLanguage = 1
        ' Called only after all three checks, so it receives the final language value.
        ChooseLNG(iLanguage)
        bWasLoaded = True
        ' RecSiz, RecInitialise, sN and TCN run in this fixed order, each after bWasLoaded is
        ' True.
        RecSiz()
        RecInitialise()
        sN()
        TCN()
        ' Copied after sN and TCN have run; a later reassignment of sSerial does not change Ser.
        Ser = sSerial
        ' VOLET's check box is not declared WithEvents here, so AddHandler is what routes its
        ' CheckStateChanged events to this form's Check1_CheckStateChanged.
        AddHandler VOLET.Check1.CheckStateChanged, AddressOf Check1_CheckStateChanged
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False from the finalizer; managed
        ' components are released only in the first case.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the base form frees its window handle and child controls.
        MyBase.Dispose(Disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain9))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LBLN = New System.Windows.Forms.Label()
        Me.LBLS = New System.Windows.Forms.Label()
        Me.LBLE = New System.Windows.Forms.Label()
        Me.LBLW = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RE = New System.Windows.Forms.Label()
        Me.REN = New System.Windows.Forms.Label()
        Me.RES = New System.Windows.Forms.Label()
        Me.RS = New System.Windows.Forms.Label()
        Me.RN = New System.Windows.Forms.Label()
        Me.RWS = New System.Windows.Forms.Label()
        Me.RWN = New System.Windows.Forms.Label()
        Me.RW = New System.Windows.Forms.Label()
        Me.EA = New System.Windows.Forms.Label()
        Me.WA = New System.Windows.Forms.Label()
        Me.NA = New System.Windows.Forms.Label()
        Me.SA = New System.Windows.Forms.Label()
        Me.LE = New System.Windows.Forms.Label()
        Me.LW = New System.Windows.Forms.Label()
        Me.LN = New System.Windows.Forms.Label()
        Me.LS = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicMain = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        CType(Me.PicMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LBLN
        '
        Me.LBLN.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.LBLN, "LBLN")
        Me.LBLN.Name = "LBLN"
        '
        'LBLS
        '
        Me.LBLS.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.LBLS, "LBLS")
        Me.LBLS.Name = "LBLS"
        '
        'LBLE
        '
        Me.LBLE.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.LBLE, "LBLE")
        Me.LBLE.Name = "LBLE"
        '
        'LBLW
        '
        Me.LBLW.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.LBLW, "LBLW")
        Me.LBLW.Name = "LBLW"
        '
        'RE
        '
        Me.RE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RE, "RE")
        Me.RE.Name = "RE"
        '
        'REN
        '
        Me.REN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.REN, "REN")
        Me.REN.Name = "REN"
        '
        'RES
        '
        Me.RES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RES, "RES")
        Me.RES.Name = "RES"
        '
        'RS
        '
        Me.RS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RS, "RS")
        Me.RS.Name = "RS"
        '
        'RN
        '
        Me.RN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RN, "RN")
        Me.RN.Name = "RN"
        Me.RN.Tag = """"
        '
        'RWS
        '
        Me.RWS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RWS, "RWS")
        Me.RWS.Name = "RWS"
        '
        'RWN
        '
        Me.RWN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RWN, "RWN")
        Me.RWN.Name = "RWN"
        '
        'RW
        '
        Me.RW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RW, "RW")
        Me.RW.Name = "RW"
        '
        'EA
        '
        Me.EA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.EA, "EA")
        Me.EA.Name = "EA"
        '
        'WA
        '
        Me.WA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.WA, "WA")
        Me.WA.Name = "WA"
        '
        'NA
        '
        Me.NA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.NA, "NA")
        Me.NA.Name = "NA"
        '
        'SA
        '
        Me.SA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.SA, "SA")
        Me.SA.Name = "SA"
        '
        'LE
        '
        Me.LE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LE, "LE")
        Me.LE.Name = "LE"
        '
        'LW
        '
        Me.LW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LW, "LW")
        Me.LW.Name = "LW"
        '
        'LN
        '
        Me.LN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LN, "LN")
        Me.LN.Name = "LN"
        Me.LN.Tag = """http://www.site.example/index.html"""
        '
        'LS
        '
        Me.LS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LS, "LS")
        Me.LS.Name = "LS"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'PicMain
        '
        resources.ApplyResources(Me.PicMain, "PicMain")
        Me.PicMain.BackColor = System.Drawing.Color.White
        Me.PicMain.Name = "PicMain"
        Me.PicMain.TabStop = False
        '
        'WebBrowser1
        '
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.Name = "WebBrowser1"
        '
        'frmMain9
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LS)
        Me.Controls.Add(Me.LN)
        Me.Controls.Add(Me.LW)
        Me.Controls.Add(Me.LE)
        Me.Controls.Add(Me.SA)
        Me.Controls.Add(Me.NA)
        Me.Controls.Add(Me.WA)
        Me.Controls.Add(Me.EA)
        Me.Controls.Add(Me.RWS)
        Me.Controls.Add(Me.RWN)
        Me.Controls.Add(Me.RW)
        Me.Controls.Add(Me.RS)
        Me.Controls.Add(Me.RN)
        Me.Controls.Add(Me.RES)
        Me.Controls.Add(Me.REN)
        Me.Controls.Add(Me.RE)
        Me.Controls.Add(Me.LBLN)
        Me.Controls.Add(Me.LBLS)
        Me.Controls.Add(Me.LBLE)
        Me.Controls.Add(Me.LBLW)
        Me.Controls.Add(Me.PicMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmMain9"
        Me.Tag = ""
        CType(Me.PicMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class 'FRMMAIN
