Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the windows that block a test: message boxes, file dialogs and the program's main form.
''' </summary>
Module Windows

    ''' <summary>
    ''' Runs start, which blocks on a window; each window that it opens is handed to seen and closed.
    ''' </summary>
    Sub Answer(start As Action, seen As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each opened As Form In Application.OpenForms
                                       If opened.Visible AndAlso Not before.Contains(opened) Then
                                           seen(opened)
                                           opened.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            start()
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' What the message boxes that start shows say.
    ''' </summary>
    Function Said(start As Action) As List(Of String)
        Dim texts As New List(Of String)
        Answer(start, Sub(box) texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))))
        Return texts
    End Function

    ''' <summary>
    ''' Presses button, and in the file dialog that it opens chooses path; returns the dialog's filter.
    ''' </summary>
    Function Choose(button As Button, dialog As FileDialog, path As String) As String
        Dim filter As String = Nothing
        Answer(AddressOf button.PerformClick, Sub()
                                                  filter = dialog.Filter
                                                  dialog.FileName = path
                                                  GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog, {New CancelEventArgs()})
                                              End Sub)
        Return filter
    End Function

    Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
