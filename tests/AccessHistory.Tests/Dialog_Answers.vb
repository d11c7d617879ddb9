''' <summary>
''' Answers the modal dialogs that a handler opens: each step waits until its form is shown, then
''' acts on it. The timer ticks inside the dialogs' own message loops.
''' </summary>
Friend Class Dialog_Answers
    Implements IDisposable

    Private ReadOnly wkSteps As New Queue(Of Tuple(Of Type, Action(Of Form)))
    Private WithEvents wkTimer As New Timer With {.Interval = 100}

    Public Function Answer(Of T As Form)(act As Action(Of T)) As Dialog_Answers
        wkSteps.Enqueue(Tuple.Create(GetType(T), New Action(Of Form)(Sub(f) act(DirectCast(f, T)))))
        wkTimer.Start()
        Return Me
    End Function

    Public ReadOnly Property Pending As Integer
        Get
            Return wkSteps.Count
        End Get
    End Property

    Private Sub Tick(sender As Object, e As EventArgs) Handles wkTimer.Tick
        If wkSteps.Count = 0 Then wkTimer.Stop() : Return
        Dim wkForm = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.GetType() Is wkSteps.Peek().Item1 AndAlso f.Visible)
        ' The answer runs after this tick returns, so a dialog that it opens is answered in turn.
        If wkForm IsNot Nothing Then wkForm.BeginInvoke(wkSteps.Dequeue().Item2, wkForm)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        wkTimer.Dispose()
    End Sub
End Class
