''' <summary>
''' Test helper: runs the studio on one thread with its own message loop, as the program runs it
''' (the VB default form instances belong to the thread that made them), and answers the studio's
''' message boxes the way a user clicks them.
''' </summary>
Public Module Ui
    Private uiThread As Threading.Thread
    Private marshal As Control
    ''' <summary>1 clicks OK/Yes on each message box the studio opens, 0 clicks Cancel/No.</summary>
    Public Answer As Integer = 1
    Public Messages As New List(Of String)

    ''' <summary>Starts the studio's thread; its loop runs again after the studio exits (its forms start anew).</summary>
    Private Sub StartThread()
        If uiThread IsNot Nothing Then Return
        Dim ready As New Threading.ManualResetEvent(False)
        Dim failure As Exception = Nothing
        uiThread = New Threading.Thread(Sub()
                                            Try
                                                marshal = New Control()
                                                marshal.CreateControl()
                                                Dim handle = marshal.Handle
                                                Dim answerer As New Timer With {.Interval = 200}
                                                AddHandler answerer.Tick, AddressOf AnswerBoxes
                                                answerer.Start()
                                            Catch ex As Exception
                                                failure = ex
                                                Return
                                            Finally
                                                ready.Set()
                                            End Try
                                            Do
                                                Application.Run()
                                            Loop
                                        End Sub)
        uiThread.SetApartmentState(Threading.ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then Throw New Exception("The studio's thread could not start: " & failure.ToString(), failure)
    End Sub

    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            Dim ok As String = Nothing, cancel As String = Nothing
            If FileName IsNot Nothing AndAlso f.GetType().Namespace = "System.Windows.Forms" AndAlso f.AcceptButton IsNot Nothing Then
                Dim box = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                If box IsNot Nothing Then box.Text = FileName
                FileName = Nothing
                f.AcceptButton.PerformClick()
                Continue For
            End If
            Select Case f.GetType().Name
                Case "CustomMessage", "EndofStreamNotification" : ok = "MessageOK" : cancel = "MessageCancel"
                Case "CustomMessageYesNo" : ok = "MessageYes" : cancel = "MessageNo"
                Case Else : Continue For
            End Select
            Dim text = f.Controls.Find("Message", True).FirstOrDefault()
            If text IsNot Nothing Then Messages.Add(text.Text)
            Dim button = TryCast(f.Controls.Find(If(Answer = 1, ok, cancel), True).FirstOrDefault(), Button)
            If button Is Nothing OrElse Not button.Visible Then button = TryCast(f.Controls.Find(ok, True).FirstOrDefault(), Button)
            If button IsNot Nothing AndAlso button.Visible Then button.PerformClick()
        Next
    End Sub

    ''' <summary>The path to give the next file or folder dialog the studio opens.</summary>
    Public FileName As String

    Private Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Runs the action on the studio's thread and waits for it.</summary>
    Public Sub Run(action As Action)
        StartThread()
        Dim failure As Exception = Nothing
        Dim done = marshal.BeginInvoke(Sub()
                                           Try
                                               action()
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                       End Sub)
        If Not done.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(3)) Then
            Throw New TimeoutException("The studio's thread is held; open windows: " &
                String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & " """ & f.Text & """")))
        End If
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = f())
        Return result
    End Function

    ''' <summary>Lets the studio's thread work (timers, events) for a while.</summary>
    Public Sub Wait(seconds As Double)
        Threading.Thread.Sleep(CInt(seconds * 1000))
    End Sub
End Module
