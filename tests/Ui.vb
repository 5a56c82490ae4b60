''' <summary>
''' Drives the real forms as a person would: a timer on the test's thread waits until the form or
''' message box that the next step names is on top, then acts on it through its controls.
''' </summary>
Friend Class Ui
    Private ReadOnly steps As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly seen As New HashSet(Of Form)
    Private failure As Exception
    Private waiting As Boolean
    Private lastTick As DateTime
    Private idle As TimeSpan

    ''' <summary>Each message box answered, as "caption: text".</summary>
    Public ReadOnly Messages As New List(Of String)

    Public Function OnForm(ByVal title As String, ByVal act As Action(Of Form)) As Ui
        steps.Enqueue(New KeyValuePair(Of String, Action(Of Form))(title, act))
        Return Me
    End Function

    Public Function Answer(ByVal caption As String, ByVal button As String) As Ui
        Return OnForm(caption, Sub(f)
                                   Messages.Add(caption & ": " & f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                   Click(f, button)
                               End Sub)
    End Function

    ''' <summary>Types the path into the open file dialog and clicks Open.</summary>
    Public Function ChooseFile(ByVal title As String, ByVal file As String) As Ui
        Return OnForm(title, Sub(f)
                                 Find(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                 Click(f, "Open")
                             End Sub)
    End Function

    ''' <summary>Runs start, which opens the first form, and the steps; fails when a step is not reached.</summary>
    Public Sub Run(ByVal start As Action)
        lastTick = Now
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
        Try
            start()
        Finally
            timer.Stop()
            ' Mono's finalizer of an undisposed dialog crashes the process, so each form seen is disposed here.
            For Each f As Form In seen
                f.Dispose()
            Next
        End Try
        If failure IsNot Nothing Then Throw New Exception("UI step failed", failure)
        Assert.True(steps.Count = 0, "steps left, the next on " & If(steps.Count > 0, steps.Peek().Key, ""))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
        ' Only the time the forms sat idle counts towards the 30 seconds a step may wait.
        Dim gap As TimeSpan = Now - lastTick
        lastTick = Now
        If gap.TotalSeconds < 1 Then idle += gap
        If failure IsNot Nothing Or waiting Or top Is Nothing Then Return
        seen.UnionWith(Application.OpenForms.Cast(Of Form))
        If idle.TotalSeconds > 30 Then
            Fail(New TimeoutException("no form """ & If(steps.Count > 0, steps.Peek().Key, "") & """; on top: " & top.Text))
        ElseIf steps.Count > 0 AndAlso top.Text = steps.Peek().Key Then
            Dim act As Action(Of Form) = steps.Dequeue().Value
            waiting = True
            idle = TimeSpan.Zero
            top.BeginInvoke(New Action(Sub()
                                           waiting = False
                                           Try
                                               act(top)
                                           Catch ex As Exception
                                               Fail(ex)
                                           End Try
                                       End Sub))
        End If
    End Sub

    Private Sub Fail(ByVal ex As Exception)
        If failure Is Nothing Then failure = ex
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            f.Close()
        Next
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) Find(Of T)(c).Concat(If(TypeOf c Is T, {DirectCast(c, T)}, {})))
    End Function

    Public Shared Sub Click(ByVal f As Form, ByVal text As String)
        Find(Of Button)(f).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>The list view's rows, each as its cells joined by "|".</summary>
    Public Shared Function Rows(ByVal lvw As ListView) As String()
        Return lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function
End Class
