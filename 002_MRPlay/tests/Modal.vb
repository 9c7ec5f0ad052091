Public Module Modal

    ''' <summary>
    ''' Runs act on the newest modal window (a dialog or a message box) from inside its message
    ''' loop, so that the call that showed it can return.
    ''' </summary>
    Public Sub OnNext(ByVal act As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim form As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                   If form Is Nothing Then Return
                                   timer.Dispose()
                                   act(form)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Pumps the form's messages until done holds, for at most ten seconds.</summary>
    Public Function Until(ByVal done As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

End Module
