''' <summary>
''' Physical coordinates window: ToPhys writes the coordinates under the mouse into Label5.
''' </summary>
Public Class pointinfo
    ''' <summary>
    ''' An MDI child of ABB from the start: Mono cannot make a window whose handle already exists,
    ''' as in a Load handler, into one.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = ABB
    End Sub
End Class
