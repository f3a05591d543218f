''' <summary>
''' About window: Label1 holds the text the About handlers put there.
''' </summary>
Public Class frmMain8
    ''' <summary>
    ''' An MDI child of ABB from the start: Mono cannot make a window whose handle already exists,
    ''' as in a Load handler, into one.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = ABB
    End Sub
End Class
