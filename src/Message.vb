''' <summary>
''' Shows the order request window as a child of ABB and fills its text box in the current language,
''' with frmMain9.Ser appended to the request text; its close button only closes the window.
''' </summary>
Public Class Message
    ''' <summary>
    ''' An MDI child of ABB from the start: Mono cannot make a window whose handle already exists,
    ''' as in a Load handler, into one.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = ABB
    End Sub

    Private Sub Message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = ABB

        ' ChooseLNG runs first so the labels carry the current language. iLanguage runs from 1 to
        ' 3, so subtracting 1 gives cases 0 to 2: 3 picks the English text, for example. Any other
        ' value leaves the text box unchanged.
        frmMain9.ChooseLNG(frmMain9.iLanguage)
        Select Case frmMain9.iLanguage - 1
            Case 0
                TextBox1.Text = "Merci de m'envoyez ma copie du  logiciel TELSAZA. Mon Numéro de série :   " + frmMain9.Ser + "   Mail envoyé à : jmartin@mail.example"
            Case 1
                TextBox1.Text = "ارغب بالحصول على نسخة من برنامج ترقيم رقمي المتسلسل :   " + frmMain9.Ser
            Case 2
                TextBox1.Text = "Thanks to send me my copy of the program Telsaza My serial number is:   " + frmMain9.Ser + "   Mail to : jmartin@mail.example"
        End Select
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

End Class
