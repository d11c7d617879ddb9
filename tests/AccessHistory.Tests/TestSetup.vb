' One Windows Forms message loop serves every test: they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Form_Handlers
    ''' <summary>Runs one of a form's own (private) event handlers, as the event would.</summary>
    Sub Run_Handler(wkForm As Form, wkHandler As String, wkSender As Object, wkE As EventArgs)
        wkForm.GetType().GetMethod(wkHandler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(wkForm, {wkSender, wkE})
    End Sub
End Module
