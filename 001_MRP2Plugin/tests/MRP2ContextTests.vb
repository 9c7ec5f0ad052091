''' <summary>
''' Tests MRP2Context against real WinForms forms: it keeps the script it was given, closes its form
''' through the normal FormClosing path so that a handler can still cancel, and sends its record and
''' play hotkey ids to the form as messages.
''' </summary>
Public Class MRP2ContextTests

    Private Class HotkeyForm
        Inherits Form
        Public Received As New List(Of Integer)
        Protected Overrides Sub WndProc(ByRef m As Message)
            ' &H312 is WM_HOTKEY, so only hotkey ids are collected, and the base call keeps the
            ' form's normal handling.
            If m.Msg = &H312 Then Received.Add(m.WParam.ToInt32())
            MyBase.WndProc(m)
        End Sub
    End Class

    <Fact>
    Public Sub CurrentScriptIsTheScriptGiven()
        Dim script As New Script()
        Dim context As New MRP2Context(New Form(), script)
        Assert.Same(script, context.CurrentScript)
    End Sub

    <Fact>
    Public Sub CloseApplicationGoesThroughFormClosing()
        Dim form As New Form()
        form.Show()
        Dim cancel As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        AddHandler form.FormClosing, cancel
        Dim context As New MRP2Context(form, New Script())
        ' The handler cancels, so the form must survive and stay shown.
        context.CloseApplication()
        Assert.False(form.IsDisposed)
        Assert.True(form.Visible)

        RemoveHandler form.FormClosing, cancel
        context.CloseApplication()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub PressRecordAndPressPlayPostTheirHotkeyIds()
        Dim form As New HotkeyForm()
        form.Show()
        Dim context As New MRP2Context(form, New Script())
        context.PressRecord()
        context.PressPlay()
        ' The hotkey messages arrive only while this loop pumps, so it waits up to ten seconds for
        ' both ids, record's 1020 before play's 1021.
        Dim until As Date = Now.AddSeconds(10)
        While form.Received.Count < 2 AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        form.Close()
        Assert.Equal(New Integer() {1020, 1021}, form.Received)
    End Sub

End Class
