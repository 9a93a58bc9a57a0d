<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Plays the user: answers the modal windows that open while act runs, and raises a control's
' protected On... method as the user's click does.
Module Dialogs

    Function Answer(ByVal reply As Action(Of Form), ByVal act As Action) As List(Of Form)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal AndAlso Not answered.Contains(f) Then
                                           answered.Add(f)
                                           reply(f)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return answered
    End Function

    Sub Click(ByVal target As Control, ByVal onEvent As String, ByVal e As EventArgs)
        target.GetType().InvokeMember(onEvent, BindingFlags.InvokeMethod Or BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, target, New Object() {e})
    End Sub

End Module
