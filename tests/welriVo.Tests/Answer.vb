' The windows of one test run are made on one thread, one test after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' Answers the next window that opens, modal or not, the way a user would: the test's own
''' action on it, from a timer of the message loop that the window's ShowDialog runs.
''' </summary>
Public Module Answer
    Public ReadOnly Answered As New List(Of Form)

    Public Sub NextWindow(Of T As Form)(ByVal act As Action(Of T))
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is T AndAlso Not before.Contains(f) AndAlso f.Visible Then
                        timer.Stop()
                        timer.Dispose()
                        Answered.Add(f)
                        act(DirectCast(f, T))
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button with this text in the window, as a message box's answer.
    ''' </summary>
    Public Sub Click(ByVal f As Form, ByVal text As String)
        For Each c As Control In AllControls(f)
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then
                DirectCast(c, Button).PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException("no button " & text & " in " & f.Text)
    End Sub

    Public Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each c As Control In parent.Controls
            list.Add(c)
            list.AddRange(AllControls(c))
        Next
        Return list
    End Function
End Module
