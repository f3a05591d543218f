''' <summary>
''' Help pane: WebBrowser1 shows the page of each step and the contents page.
''' </summary>
Public Class AIDE
    ''' <summary>
    ''' An MDI child of ABB from the start: Mono cannot make a window whose handle already exists,
    ''' as in a Load handler, into one.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = ABB
    End Sub
End Class
