''' <summary>
''' Stage V window: the physical values of the two points clicked on OX and of the two clicked on
''' OY, handed on to frmMain9.EchPhys2A.
''' </summary>
Public Class EchelPhys2
    ''' <summary>
    ''' An MDI child of ABB from the start: Mono cannot make a window whose handle already exists,
    ''' as in a Load handler, into one.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = ABB
    End Sub

    ''' <summary>
    ''' Only S1, S3, s6 and s8 enter the calculation; the other four arguments are passed as 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmMain9.EchPhys2A(Val(TextBox1.Text), 0, Val(TextBox2.Text), 0, 0, Val(TextBox3.Text), 0, Val(TextBox4.Text))
        Me.Close()
    End Sub
End Class
