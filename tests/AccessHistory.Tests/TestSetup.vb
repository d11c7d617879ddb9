' One Windows Forms message loop serves every test: they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Form_Handlers
    ''' <summary>Runs one of a form's own (private) event handlers, as the event would.</summary>
    Sub Run_Handler(wkForm As Form, wkHandler As String, wkSender As Object, wkE As EventArgs)
        wkForm.GetType().GetMethod(wkHandler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(wkForm, {wkSender, wkE})
    End Sub
End Module

Friend Module Folder_Lists
    ''' <summary>
    ''' Opens a folder in a dialog's folder list as a user does: a double click on the root, then on
    ''' each folder down to it, then a click on the folder itself.
    ''' </summary>
    Sub Open_Folder(wkList As ListBox, wkFolder As String)
        Dim wkDouble_Click = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim wkNames = wkFolder.Split({IO.Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
        wkList.SelectedIndex = 0
        wkDouble_Click.Invoke(wkList, {EventArgs.Empty})
        For Each wkName In wkNames
            wkList.SelectedIndex = wkList.Items.Cast(Of String).ToList().FindLastIndex(Function(s) s.Trim() = wkName)
            wkDouble_Click.Invoke(wkList, {EventArgs.Empty})
        Next
        wkList.SelectedIndex = wkNames.Length
    End Sub
End Module
