''' <summary>
''' Help pane: WebBrowser1 shows the page of each step and the contents page.
''' </summary>
Public Class AIDE
    Private Sub AIDE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = ABB
    End Sub
End Class
