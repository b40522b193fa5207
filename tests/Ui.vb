Imports System.Reflection

''' <summary>
''' Drives the program's forms as a user would. Dialogs and message boxes that the program opens
''' modally are answered by the test's own actions, run on the UI thread once the form shows.
''' </summary>
Public Module Ui

    Private ReadOnly Expected As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private Failure As Exception
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Runs the action on the next form of type T that is shown.</summary>
    Public Sub WhenShown(Of T As Form)(action As Action(Of T))
        Expect(Function(f) TypeOf f Is T, Sub(f) action(DirectCast(f, T)))
    End Sub

    ''' <summary>Answers the next message box with the given button and keeps its text in Messages.</summary>
    Public Sub AnswerMessage(Optional result As DialogResult = DialogResult.OK)
        Expect(Function(f) f.GetType().Name = "MessageBoxForm",
               Sub(f)
                   Dim text = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                       Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f))).Where(Function(s) s <> "" AndAlso s <> f.Text).FirstOrDefault()
                   Messages.Add(f.Text & ": " & text)
                   f.DialogResult = result
               End Sub)
    End Sub

    Private Sub Expect(match As Func(Of Form, Boolean), action As Action(Of Form))
        ' One timer per expected form: a timer doesn't tick again while its own tick runs, so a
        ' dialog opened by an action is answered by the next expectation's timer.
        Dim expectation = Tuple.Create(match, action)
        Expected.Add(expectation)
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Visible OrElse Handled.Contains(f) OrElse Not match(f) Then Continue For
                    If Expected.First(Function(x) x.Item1.Invoke(f)) IsNot expectation Then Continue For
                    poll.Stop()
                    Expected.Remove(expectation)
                    Handled.Add(f)
                    Try
                        action(f)
                    Catch ex As Exception
                        If Failure Is Nothing Then Failure = ex
                        If f.Modal Then f.DialogResult = DialogResult.Abort Else f.Close()
                    End Try
                    poll.Dispose()
                    Exit For
                Next
            End Sub
        poll.Start()
    End Sub

    ''' <summary>
    ''' Runs a user action (a click that may open dialogs), then checks that every expected form
    ''' was shown and answered without error.
    ''' </summary>
    Public Sub Run(action As Action)
        Failure = Nothing
        Messages.Clear()
        Dim missing As Integer
        Try
            action()
            Dim until = Now.AddSeconds(10)
            While Expected.Count > 0 AndAlso Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            missing = Expected.Count
            Expected.Clear()
        End Try
        If Failure IsNot Nothing Then Throw New Exception("A dialog action failed: " & Failure.Message, Failure)
        Assert.AreEqual(0, missing, "forms expected but never shown; messages: " & String.Join(" | ", Messages))
    End Sub

    ''' <summary>Calls a private member of a form, as its own handlers do.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Reads a private field of a form.</summary>
    Public Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    ''' <summary>Lets the program handle its messages until done holds or the seconds have passed.</summary>
    Public Sub WaitFor(done As Func(Of Boolean), Optional seconds As Double = 20)
        Dim until = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The control that shows the bar item on screen, or Nothing while it shows nowhere.</summary>
    Public Function OnScreen(item As DevExpress.XtraBars.BarItem) As Control
        Return CType(Field(item, "Views"), List(Of Control)).FirstOrDefault(Function(c) Not c.IsDisposed AndAlso c.Visible)
    End Function

    ''' <summary>Clicks the bar item's button with the mouse, as a user does, once the ribbon shows it; returns when its click was handled.</summary>
    Public Sub ClickOnScreen(item As DevExpress.XtraBars.BarItem)
        WaitFor(Function() OnScreen(item) IsNot Nothing)
        Dim button = OnScreen(item)
        Assert.IsNotNull(button, item.Name & " on screen")
        Dim clicked = False
        Dim handler As DevExpress.XtraBars.ItemClickEventHandler = Sub() clicked = True
        AddHandler item.ItemClick, handler
        Dim at = button.PointToScreen(New Point(button.Width \ 2, button.Height \ 2))
        Process.Start("xdotool", "mousemove " & at.X & " " & at.Y & " click 1").WaitForExit()
        WaitFor(Function() clicked)
        RemoveHandler item.ItemClick, handler
        Assert.IsTrue(clicked, item.Name & " clicked")
    End Sub

End Module
