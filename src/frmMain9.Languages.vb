' Draws and resets the main picture, straightens a slanted Y axis in digitized points, and loads
' Arabic or French interface text into this form and several other forms. DrawiT1 clears PicMain,
' works out plot margins from RCT entries, and hands them to EchellesXY and then TraceCourb2DPicX,
' which maps xPt3/yPt3 from the xMinim..xMaxim and yMinim..yMaxim ranges onto pixels. Deformation
' and Deformation1 both fill xPt2A/yPt2A and the eight A axis-point fields from their unprimed
' counterparts. The first copies them plainly; the second shears them so the Y axis is vertical,
' so whichever ran last decides what the A fields hold. CHooseLang dispatches to the language
' routines, which write shared prompt strings and control captions.
Partial Friend Class frmMain9
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Writes into the Bm2 bitmap, not onto the screen, so the text appears only once Bm2 is shown;
	''' XD and YD are bitmap pixel coordinates of the text's top-left corner.
	''' </summary>
	Public Sub DrawString3(ByVal sStrng As String, ByVal XD As Integer, ByVal YD As Integer)
		
		Dim G As Graphics
		G = Graphics.FromImage(Bm2)
		G.DrawString(sStrng, Me.Font, Brushes.Blue, XD, YD)
		G.Dispose()
	End Sub
	
    ''' <summary>
    ''' Plots points 0..nTpts of xPt3/yPt3 as a blue polyline inside the rectangle given by imgL,
    ''' imgT, imgW and imgH, leaving xE0 pixels at the left and yE0 at the bottom for the axes.
    ''' iCouleur, Ipnts, iCpnts and rCircle are accepted but not read here.
    ''' </summary>
    Public Sub TraceCourb2DPicX(ByRef xE0 As Short, ByRef yE0 As Short, ByRef imgL As Short, ByRef imgW As Short, ByRef imgT As Short, ByRef imgH As Short, ByRef iCouleur As Short, ByRef Ipnts As Short, ByRef iCpnts As Short, ByRef rCircle As Short)
        ' Drawing through CreateGraphics is not kept by the control, so the next repaint of
        ' PicMain erases this curve.
        Dim myGraphics As System.Drawing.Graphics = PicMain.CreateGraphics()

        ' Any runtime error, for example a value that will not fit in the Single pixel arrays,
        ' jumps straight to the disposal below and skips the rest of the drawing.
        On Error GoTo myErr

        ' Wox and Hoy are shared fields holding the usable plot width and height once the axis
        ' offsets are removed.
        Wox = imgW - xE0
        Hoy = imgH - yE0
        ' If the offsets are as large as the plot area, nothing is drawn.
        If Wox > 0 And Hoy > 0 Then
            For i = 0 To nTpts
                ' Linear map from data to pixels: with imgL=10, xE0=40, imgW=440 (so Wox=400),
                ' xMinim=0 and xMaxim=100, a value of 25 lands at 10+40+25*4 = 150.
                Xpixcrb(i) = imgL + xE0 + (xPt3(i) - xMinim) * (Wox / (xMaxim - xMinim))
                ' Screen Y grows downward, so the value is subtracted from the bottom edge: with
                ' imgT=0, imgH=300, yE0=50 (so Hoy=250), yMinim=0 and yMaxim=10, a value of 4
                ' lands at 300-50-4*25 = 150.
                Ypixcrb(i) = imgT + imgH - yE0 - (yPt3(i) - yMinim) * (Hoy / (yMaxim - yMinim))
            Next i
            'Trace the points
            For i = 0 To nTpts - 1
                ' nTpts+1 points give nTpts segments, each joining point i to point i+1.
                myGraphics.DrawLine(System.Drawing.Pens.Blue, Xpixcrb(i), Ypixcrb(i), Xpixcrb(i + 1), Ypixcrb(i + 1))
            Next i
            For i = 1 To nTpts - 1
                ' Because i starts at 1 and marks point i+1, 6 px circles go on points 2 through
                ' nTpts, and points 0 and 1 get none.
                myGraphics.DrawEllipse(System.Drawing.Pens.Blue, Xpixcrb(i + 1) - 3, Ypixcrb(i + 1) - 3, 6, 6)
            Next i
        End If
myErr:
        ' Reached both after normal completion and after an error, so the Graphics is always
        ' released.
        myGraphics.Dispose()
    End Sub
	
    ''' <summary>
    ''' Redraws the full plot: clears the picture box, computes margins, then draws the scales and
    ''' the curve using the shared origin offsets xE0C and yE0C.
    ''' </summary>
    Public Sub DrawiT1()
        Dim myGraphics As System.Drawing.Graphics = PicMain.CreateGraphics()
        ' Clearing first keeps the new curve from being drawn over an earlier one.
        myGraphics.Clear(PicMain.BackColor)
        Dim mgH As Short
        Dim mgT As Short
        Dim mgL As Short
        Dim mgW As Short

        ' The left, width and top margins come from RCT(13), but the height comes from RCT(14).
        mgL = RCT(13).Left - 200 'marge gauche
        mgW = RCT(13).Width - xE0C 'marge droite
        mgH = RCT(14).Height - yE0C 'marge inferieure
        mgT = RCT(13).Top - 10 'marge superieure


        ' Given the same origin offsets, margins and data ranges that TraceCourb2DPicX uses next,
        ' so both work in one coordinate frame.
        EchellesXY(xE0C, yE0C, mgL, mgT, 3, 9, 12, 20, 10, mgH, mgW, xMinim, xMaxim, yMinim, yMaxim, sXvariable, sYvariable)

        ' The colour 7 and radius 10 passed here have no effect, because TraceCourb2DPicX always
        ' draws in blue with 6 px circles.
        TraceCourb2DPicX(xE0C, yE0C, mgL, mgW, mgT, mgH, 7, Ipoints, iCpntsC, 10)
        ' This Graphics is only used for the clear; TraceCourb2DPicX creates and disposes its own.
        myGraphics.Dispose()
    End Sub

	
	Private Sub Button7_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
    ''' <summary>
    ''' Replaces the picture box image with a new 10x10 bitmap whose pixels start fully transparent,
    ''' so only the box background shows; Refresh repaints at once rather than waiting for the next
    ''' paint.
    ''' </summary>
    Public Sub NETTOIIMG()
        Dim b As New Bitmap(10, 10)
        Dim g As Graphics = Graphics.FromImage(b)
        g.DrawLine(Pens.Bisque, 0, 0, 0, 0)
        g.Dispose()
        PicMain.Image = b
        Me.Refresh()
    End Sub

	
    Public Sub OPJUG(ByVal iOp As Integer)
        Me.Opacity = iOp
        If Not iOp = 7 Then
            End
        ElseIf iOp < 50 Then
            Me.Finalize()
        End If
    End Sub
	
	Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub Button7_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' Hides the VOLET caption that LNGFrancais fills with the author line, along with the
		' button beside it.
		VOLET.Label3.Visible = False
		VOLET.Button7.Visible = False
	End Sub
	
    ''' <summary>
    ''' Identity version of Deformation1: the A arrays and A axis points receive unchanged copies,
    ''' so later code can read the A fields whether or not a shear was applied. Arrays need at least
    ''' nTpts+1 elements.
    ''' </summary>
    Public Sub Deformation()
        For i = 0 To nTpts
            xPt2A(i) = xPt2(i)
            yPt2A(i) = yPt2(i)
        Next i
        x1AEchY1 = x1EchY1
        x1AEchY2 = x1EchY2
        x1AEchX1 = x1EchX1
        x1AEchX2 = x1EchX2
        y1AEchY1 = y1EchY1
        y1AEchY2 = y1EchY2
        y1AEchX1 = y1EchX1
        y1AEchX2 = y1EchX2
        AxD = 1
        ByD = 1
    End Sub
	
    ''' <summary>
    ''' Removes the slant of the Y axis defined by points (x1EchY1,y1EchY1) and (x1EchY2,y1EchY2)
    ''' with a shear about the row y1EchX1. Each x moves sideways in proportion to its height above
    ''' or below that row. Each vertical distance from that row is then scaled by DefSin.
    ''' </summary>
    Public Sub Deformation1()
        Dim DEN As Double
        Dim DEN2 As Double
        Dim NORME As Double

        DEN = (x1EchY2 - x1EchY1) * (x1EchY2 - x1EchY1)
        DEN2 = (y1EchY2 - y1EchY1) * (y1EchY2 - y1EchY1)
        ' NORME is the length of the Y-axis segment; with (130,0) and (100,400) it is
        ' sqrt(900+160000), about 401.12.
        NORME = System.Math.Sqrt(DEN + DEN2)

        ' Sine of the axis angle against the horizontal, taken as dy/NORME; for the example it is
        ' 400/401.12, about 0.9972.
        DefSin = (y1EchY2 - y1EchY1) / NORME
        Dim AR As Double
        ' T*AR equals dx/dy of the Y-axis segment, with its sign. For Y points (130,0) and
        ' (100,400), dx=-30 and dy=400, so the ratio is -30/400 = -0.075. A point 200 px above the
        ' pivot row then moves 15 px left.
        AR = 1 / DefSin

        DEN = 1 - (DefSin * DefSin)
        ' DefCos is |dx|/NORME (about 0.0748 in the example) and is kept in a shared field next to
        ' DefSin.
        DefCos = System.Math.Sqrt(DEN)

        Dim T As Double
        ' T is dx/NORME with its sign, so T*AR reduces to dx/dy.
        T = (x1EchY2 - x1EchY1) / NORME

        For i = 0 To nTpts
            xPt2A(i) = xPt2(i) - T * AR * (yPt2(i) - y1EchX1)
            ' Since DefSin*AR is 1, this equals y1EchX1 + (y - y1EchX1)*DefSin: in the example a
            ' point 400 px below the pivot row ends about 398.88 px below it.
            yPt2A(i) = yPt2(i) - ((yPt2(i) - y1EchX1) * DefSin) * (AR - 1)
        Next i

        ' The Y-axis points go through the same shear as the curve points, so after the transform
        ' they share one x value.
        x1AEchY1 = x1EchY1 - T * AR * (y1EchY1 - y1EchX1)
        x1AEchY2 = x1EchY2 - T * AR * (y1EchY2 - y1EchX1)
        ' The X-axis points are copied without change.
        x1AEchX1 = x1EchX1
        x1AEchX2 = x1EchX2
        y1AEchY1 = y1EchY1 - ((y1EchY1 - y1EchX1) * DefSin) * (AR - 1)
        y1AEchY2 = y1EchY2 - ((y1EchY2 - y1EchX1) * DefSin) * (AR - 1)
        y1AEchX1 = y1EchX1
        y1AEchX2 = y1EchX2
    End Sub
	
	''' <summary>
	''' 1 selects Arabic and 2 French; 3, 4 and any other value change nothing, so the texts from
	''' the last call stay in place.
	''' </summary>
	Public Sub CHooseLang(ByVal iLng As Integer)
		Select Case iLng '"Arabe",  "Français", "English", "Allemand",
            Case 1
                LNGarabic()
            Case 2
                LNGFrancais()
            Case 3
            Case 4
        End Select
    End Sub
	
	Public Sub CHooseLangFrm1(ByVal iLng As Integer)
		' Branches on the shared iLanguage field, not on iLng, and every case is empty, so calling
		' this has no effect.
		Select Case iLanguage '"Arabe", "Français", "English", "Allemand",
            Case 1
            Case 2
            Case 3
            Case 4
        End Select
    End Sub
	
    ''' <summary>
    ''' Sets the Arabic text for controls on this form and on pointinfo, Message1, Message, ABB,
    ''' AIDE, VOLET and frmMain8, and fills the shared prompt strings (sHelp1 to sHelp19, MSg9, the
    ''' step messages and the mode texts) that other code shows later.
    ''' </summary>
    Public Sub LNGarabic()
        pointinfo.GroupBox3.Text = "قياسات فيزيائيّة"
        sAutour = "الدكتور سامي خليل"
        sHelpAide = "\TelsazaAr.html"
        Message1.Label1.Text = "شكراَ لاستخدامكم برنامج ترقيم هذه نسخة مخففة تمكنكم من استخراج إحداثيّات منحني وتسجيل النتائج المحولة إلى المقياس الفيزيائي في ملف معطيات لكن بالمقابل نحن ننصحكم بشدّة استخدام النسخة الكاملة نظرا للمزايا التالية "
        Message1.Label2.Text = " بفضل النسخة الكاملة يمكن تصحيح خطأ ميلان الصورة تلقائيا هذا الخطأ غالبا ينتج عن الصور الممسوحة على الماسحة "
        Message1.Label3.Text = "  يمكن بفضل النسخة الكاملة ترقيم الصور التي تحوي محاور إحداثيّة مائلة"
		Message1.Label4.Text = " بفضل النسخة الكاملة البرنامج يبحث تلقائيا عن نقط المنحني"
		Message1.Label5.Text = " بفضل النسخة الكاملة يمكن ترقيم عدّة منحنيات بنفس الوقت "
        Message1.Button1.Text = "اغلق هذه النافذة"
        Message1.Button2.Text = "اطلب النسخة الكاملة"
        Message.Label1.Text = "هذه الخاصيّة تعمل مع النسخة الكاملة فقط"
        Message.Label5.Text = " للحصول على النسخة الكاملة قم بنسخ النص أدناه وإرساله على العنوان الالكتروني التالي  sami.khalil@mail.example  في حال لم يكن العنوان السابق صالحا يرجى البحث عن العنوان الجديد على موقعنا على الانترنت"
        Message.Button2.Text = "إغلاق"
        Message.Label5.Text = " للحصول على النسخة الكاملة قم بنسخ النص أدناه وإرساله على العنوان الالكتروني التالي  sami.khalil@mail.example  في حال لم يكن العنوان السابق صالحا يرجى البحث عن العنوان الجديد على موقعنا على الانترنت"
        Message.Button2.Text = "إغلاق"


        ABB.ToolStripLabel1.Text = "أظهر نوافذ المساعدة"
        ABB.ToolStripLabel1.ToolTipText = "أظهر نوافذ المساعدة"


        pointinfo.GroupBox3.Text = "قياسات فيزيائيّة"
        pointinfo.Text = "قيم فيزيائيّة"

        ' sHelp1 and sHelp2 are caption fragments that end with a space or colon, ready for a
        ' value to be appended.
        sHelp1 = "حجم المربّع "
        sHelp19 = "(يمكن الانتقال مباشرة إلى الخطوة الأولى    "
        sHelp2 = "  دقّة الحساب   "
        sHelp3 = "افتح ملفَ صورة لترقيمه"
        sHelp4 = "علّم نقط على المنحني –عند الانتهاء انقر مضاعف ثم انتقل إلى الخطوة التالية"
        sHelp5 = "يمكن تصحيح مواقع النقط أو الانتقال مباشرة إلى الخطوةالثالثة"
        sHelp6 = "عملية الحساب..."
        sHelp7 = "لاحظ ظهور خطوات انتقاليّة يمكن تجاوزها إلى الخطوة الرّابعة _تستخدم لتحسين الدّقة "
        sHelp8 = "علّم نقطتين على محور السّينات و نقطتين على محور العينات كن دقيقاَ "
        sHelp9 = "تستطيع الان معرفة إحداثيّات أية نقطة فيزيائياَ على الشكل بالنقر عليها"
        sHelp10 = " يمكن تعديل القيم الاسميّة لحجم المربّع 8 أو دقّة الحساب 4 كما يمكن الانتقال مباشرة إلى الخطوة الأولى "
        sHelp11 = "حدث خطأ في قراءة الملف"
        sHelp12 = "تابع... أو انتقل إلى الخطوة التّالية"
        sHelp13 = "النقطة 1 على محور السّينات"
        sHelp14 = "تم تعليم النقطة 2 على محور السّينات"
        sHelp15 = "النقطة 1 على محور العينات"
        sHelp16 = "النقطة 2 على محور العينات  انتقل إلى  المرحلة الخامسة"
        sHelp17 = "يمكن تصحيح مواقع النقط أو الانتقال مباشرة إلى الخطوةالثالثة"
        sHelp18 = "علّم نقطتين على محور السّينات و نقطتين على محور العينات كن دقيقاَ "
        MSg9 = "الحافظة لا تحوي أيّة معطيات انسخ جزء من صورة و حاول مجدداَ"
        ABB.TéléchargeruneimageToolStripMenuItem.Text = "ملف"
        ABB.OuvriruneimageToolStripMenuItem.Text = "فتح ملف صورة"
        ABB.colImg.Text = "لصق صورة"
        ABB.MiseàjourToolStripMenuItem1.Text = "تحديث"

        ABB.MiseàjourToolStripMenuItem.Text = "حدّث"
        ABB.RestaurerlincienstatusToolStripMenuItem.Text = "استرجاع النسخة السابقة"
        ABB.AideToolStripMenuItem.Text = "مساعدة"


        ABB.ContenantToolStripMenuItem.Text = "المحتوى"
        ABB.AproposToolStripMenuItem.Text = "البرنامج في كلمات"
        ABB.ToolStripButton1.ToolTipText = "فتح ملف صورة"
        ABB.ToolStripButton2.ToolTipText = "لصق صورة"
        ABB.ToolStripButton3.ToolTipText = "الترتيب الأصلي للنوافذ"
        ABB.ToolStripButton4.ToolTipText = "مساعدة"
        ABB.ToolStripButton5.ToolTipText = "المحتوى"

        ABB.FenêtreToolStripMenuItem.Text = "النوافذ"
        ABB.PositionpardéfautToolStripMenuItem.Text = "الترتيب الأصلي للنوافذ"

        AIDE.Text = "مساعدة"
        sHLP = "ترقيم: برنامج كتبه الدكتور سامي خليل لا تترددوا بطرح أي سؤال عن أداء البرنامج أو عن أية مشكلة تخص تفعيل البرنامج. شكراَ"
        sTxtLiss = " تنعيم..."
        sBtnLiss = "غيّر إلى وضع النقل"
        sTxtDeplace = " نقل..."
        sBtnDeplace = "غيّر إلى وضع التنعيم"
        ' Each button text names the other mode, and the combo box shows only in smoothing mode,
        ' so this must follow the current iLissage to match the mode the user is in.
        If iLissage = 1 Then
            VOLET.Label2.Text = sTxtLiss
            VOLET.Button4.Text = sBtnLiss
            VOLET.ComboBox1.Visible = True
        Else
            VOLET.Label2.Text = sTxtDeplace
            VOLET.Button4.Text = sBtnDeplace
            VOLET.ComboBox1.Visible = False
        End If
        sMsgEtape1 = "الرجاء عدم الاستعجال وحرق المراحل. عد إلى الخطوة الأولى"
        sMsgEtape2 = "الرجاء عدم الاستعجال وحرق المراحل. عد إلى الخطوة الثالثة"
        sMsgEtape3 = "الرجاء عدم الاستعجال وحرق المراحل. عد إلى الخطوة الرابعة"
        sMsgFin = "لقد انتهت عملية الترقيم بنجاح"

        Me.Text = "ترقيم"
        frmMain8.Text = "البرنامج في كلمات"
        VOLET.Label10.Text = "الدكتور سامي خليل"
        ABB.QuitterToolStripMenuItem.Text = "خروج"
    End Sub
	
    ''' <summary>
    ''' Sets the French text for the same controls and shared strings as LNGarabic. Where a control
    ''' is assigned twice, as with pointinfo.GroupBox3, the later value is the one that stays.
    ''' </summary>
    Public Sub LNGFrancais()
        pointinfo.GroupBox3.Text = "Numérisation d'autres countours/courbes "
        sHelpAide = "\TelsazaFr.html"
        VOLET.Label10.Text = "Dr. Sami Khalil"
        Message1.Label1.Text = "Merci d'avoir choisit notre logiciel Telsaza. Cette version est une version REDUITE. Vous pouvez avec cette version numériser une courbe et obtenir les résultats à l'échelle physique et vous pouvez aussi enregistrer ces résultats dans un fichier de donnés. Mais il est FORTEMENT CONSEILLE de  commander la version professionnelle(voir sur notre site Internet si cette version est toujours GRATUITE). La version professionnelle a les avantages suivantes :"
        Message1.Label2.Text = "I. Quand vous scannez une image sur le scanner il est difficile d'obtenir une image qui n'est pas tournée (où l'axe x fera forcement un angle avec l'horizontal). Avec la version professionnelle cette erreur sera automatiquement corrigée quelque soit l'angle de rotation."
        Message1.Label3.Text = "IV. Avec la version professionnelle vous pouvez numériser des courbes dans un repère ayant un angle (entre ces axes) différent de 90°. "
        Message1.Label4.Text = "II. Avec la version professionnelle le programme cherche automatiquement les points sur la courbe  (précision optimale). "
        Message1.Label5.Text = "III. Après avoir numériser une courbe vous pouvez avec la version professionnelle numériser autant que vous voulez de courbes; parce que le plan devient à l'échelle physique et quand vous cliquez sur un point vous obtenez ces coordonnées  dans des zones de texte.  L'histoire des points (l'ensemble des points sur lesquels vous avez cliqué sur l'écrin)   peut être enregistrée dans un fichier de donnés. Puis le compteur se remet  à zéro pour pouvoir numériser une autre courbe ou un autre contour."

        Message1.Button1.Text = "Fermer cette fenêtre"
        Message1.Button2.Text = "Commander Telsaza Professionnel"
        Message.Label1.Text = "Opération réservée à la version professionnelle"
        Message.Label5.Text = "Pour commander votre version professionnelle. Juste copier le texte ci-dessous et me l'envoyer à l'adresse : sami.khalil@mail.example . Si cette adresse n'est plus valide, merci de rechercher sur ma page Internet d'une autre  adresse. "
        Message.Button2.Text = "Fermer"
        ABB.ToolStripLabel1.Text = "Afficher les fenêtres d'aide"
        ABB.ToolStripLabel1.ToolTipText = "Afficher les fenêtres d'aide"
        pointinfo.GroupBox3.Text = "   Mesures physiques"
        pointinfo.Text = "Coordonnées physiques"

        sHelp1 = "Taille du rectangle : "
        sHelp2 = ". Résolution : "
        sHelp19 = ". On peut aller directement à la première étape I."
        sHelp3 = "Ouvrir le fichier d'image à numériser"
        sHelp4 = "Marquer des points sur la courbe. Double clics pour finir"
        sHelp5 = "Facultative: corriger la position des points, puis aller à l'étape suivante."
        sHelp6 = "Le calcul..."
        sHelp7 = "Remarquer l'apparition des étapes intermédiaires(Facultatives) qui servent à améliorer la précision."
		
		sHelp8 = "Marquer 2 points sur l'axe OX et 2 autres points sur l'axe OY. Soyez précis"
		sHelp9 = "Vous pouvez maintenant savoir les coordonnées à l'échelle physique pour n'import quel point sur la figure en y cliquant"
		sHelp10 = "On peut modifier les valeurs par défaut 8(la taille du rectangle) et 4 (la résolution) ou aller directement à l'étape I"
		sHelp11 = "Erreur à l'ouverture du fichier d'image"
        sHelp12 = "Continuer ou aller à l'étape suivante"
        sHelp13 = "1er point sur l'axe OX[OK]--> marquer le 2ième point sur OX"
        sHelp14 = "2ième  point sur l'axe  OX[OK]--> marquer le 1er point sur OY"
        sHelp15 = "1er point sur l'axe OY[OK]--> marquer le 2ième point sur OY"
        sHelp16 = "2ième point sur l'axe OY[OK]. Aller à l'étape V"
		
		MSg9 = "Copier une portion d'image puis coller "
		
		' Copies the French texts set above, so these lines must stay after the assignments of
		' sHelp5 and sHelp8.
		sHelp17 = sHelp5
		sHelp18 = sHelp8
		
        ABB.TéléchargeruneimageToolStripMenuItem.Text = "Fichier"
        ABB.OuvriruneimageToolStripMenuItem.Text = "Ouvrir une image"
        ABB.colImg.Text = "Coller une image"
        ABB.MiseàjourToolStripMenuItem1.Text = "Mise à jour"

        ABB.MiseàjourToolStripMenuItem.Text = "Mettre à jour"
        ABB.RestaurerlincienstatusToolStripMenuItem.Text = "Restaurer l'ancienne version"
        ABB.AideToolStripMenuItem.Text = "Aide"

        ABB.ContenantToolStripMenuItem.Text = "Contenue"
        ABB.AproposToolStripMenuItem.Text = "A propos"
        ABB.ToolStripButton1.ToolTipText = "Ouvrire une image"
        ABB.ToolStripButton2.ToolTipText = "Coller une image"
        ABB.ToolStripButton3.ToolTipText = "Position par défaut des fenêtres"
        ABB.ToolStripButton4.ToolTipText = "Aide"
        ABB.ToolStripButton5.ToolTipText = "A propos"

        ABB.FenêtreToolStripMenuItem.Text = "Fenêtres"
        ABB.PositionpardéfautToolStripMenuItem.Text = "Position par défaut des fenêtres"

        AIDE.Text = "Aide"
        sHLP = "Telsaza(R): Logiciel écrit par Sami  Khalil (sami.khalil@mail.example). N'hésiter pas à me contacter à ce mail pour toutes questions sur le fonctionnement du logiciel et aussi sur tous problèmes relatifs à l'activation de ce logiciel. Merci et à bientôt."
        sTxtLiss = " Lissage..."
        sBtnLiss = "Changer au déplacement"
        sTxtDeplace = " Déplacement..."
        sBtnDeplace = "Changer au lissage"
        ' Same mode-dependent choice as in LNGarabic, using the French strings just assigned.
        If iLissage = 1 Then
            VOLET.Label2.Text = sTxtLiss
            VOLET.Button4.Text = sBtnLiss
            VOLET.ComboBox1.Visible = True
        Else
            VOLET.Label2.Text = sTxtDeplace
            VOLET.Button4.Text = sBtnDeplace
            VOLET.ComboBox1.Visible = False
        End If

        sMsgEtape1 = "Ne pas brûler les étapes s.v.p. Revenir à l'étape I"
        sMsgEtape2 = "Ne pas brûler les étapes s.v.p. Revenir à l'étape III"
        sMsgEtape3 = "Ne pas brûler les étapes s.v.p. Revenir à l'étape IV"
        sMsgFin = "Terminer avec succès "

        Me.Text = "Telsaza"
        frmMain8.Text = "A propos"
        ' Only the French routine sets this VOLET label; after a switch to Arabic it keeps
        ' whatever text it had before.
        VOLET.Label3.Text = "Par Dr Sami Khalil"
		
        ABB.QuitterToolStripMenuItem.Text = "Quitter"
		
    End Sub
End Class
