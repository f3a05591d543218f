''' <summary>
''' About window: Label1 holds the text the About handlers put there.
''' </summary>
Public Class frmMain8
    Private Sub frmMain8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = ABB
    End Sub
End Class
