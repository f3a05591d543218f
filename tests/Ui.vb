''' <summary>
''' Runs every step of the tests on one thread, the one that owns the program's default instances,
''' with the program started afresh there as My.Application starts it. Modal windows are answered
''' from a timer: a message box is closed and its text kept in Said; a file dialog gets the next
''' name of FileNames typed in and its OK button pressed.
''' </summary>
Friend Module Ui
    Public ReadOnly Said As New List(Of String)
    Public ReadOnly FileNames As New Queue(Of String)
    ''' <summary>
    ''' What Mono's Windows Forms caught on this thread (in a Load handler, for instance).
    ''' </summary>
    Private ReadOnly Thrown As New List(Of Exception)
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each a In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        AddHandler Application.ThreadException, Sub(o, e) Thrown.Add(e.Exception)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' The program's default instances (My.Forms), as its own code reaches them.
    ''' </summary>
    Public ReadOnly Property App As TELSAZA.My.MyProject.MyForms
        Get
            Return TELSAZA.My.MyProject.Forms
        End Get
    End Property

    Public Sub Run(ByVal action As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Dim answering As New System.Windows.Forms.Timer With {.Interval = 50}
                         AddHandler answering.Tick, AddressOf AnswerModal
                         Try
                             Start()
                             answering.Start()
                             action()
                             Application.DoEvents()
                             If Thrown.Count > 0 Then Throw Thrown(0)
                         Catch ex As TargetInvocationException
                             failure = ExceptionDispatchInfo.Capture(ex.InnerException)
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         answering.Dispose()
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' The first time ABB is shown; afterwards the windows' default instances are let go and ABB's
    ''' Load runs again, so that each test starts from a new program.
    ''' </summary>
    Private Sub Start()
        Said.Clear()
        FileNames.Clear()
        Thrown.Clear()
        If Not App.ABB.Visible Then
            App.ABB.Show()
            Application.DoEvents()
            ' Mono's ToolStripTextBox fails in its finalizer once the process is ending.
            GC.SuppressFinalize(App.ABB.ToolStripTextBox1)
            Exit Sub
        End If
        App.frmMain9 = Nothing
        App.VOLET = Nothing
        App.Message1 = Nothing
        App.Message = Nothing
        App.pointinfo = Nothing
        App.EchelPhys2 = Nothing
        App.AIDE = Nothing
        App.frmMain8 = Nothing
        Raise(App.ABB, "OnLoad", EventArgs.Empty)
    End Sub

    Private Sub AnswerModal(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text IsNot Nothing Then
                Said.Add(CStr(text.GetValue(f)))
                f.Close()
            ElseIf FileNames.Count = 0 Then
                f.CancelButton.PerformClick()
            Else
                ' Mono's file dialog: the file name box is its last plain combo box.
                f.Controls.Cast(Of Control)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = FileNames.Dequeue()
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Raises a control's event as the user's action does, through its protected On… method, once
    ''' the window system's own events are handled.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        Application.DoEvents()
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Public Sub Click(ByVal target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Press(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        Raise(target, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Public Sub MoveTo(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        Raise(target, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x, y, 0))
    End Sub

    Public Sub Release(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        Raise(target, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' A click on the picture: the button pressed and released at one place.
    ''' </summary>
    Public Sub ClickAt(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        Press(target, x, y)
        Release(target, x, y)
    End Sub

    ''' <summary>
    ''' A field of frmMain9 that its code keeps private (Dim), such as xPt or sFile.
    ''' </summary>
    Public Function Field(ByVal name As String) As Object
        Return GetType(frmMain9).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App.frmMain9)
    End Function
End Module
