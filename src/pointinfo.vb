''' <summary>
''' Physical coordinates window: ToPhys writes the coordinates under the mouse into Label5.
''' </summary>
Public Class pointinfo
    Private Sub pointinfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = ABB
    End Sub
End Class
