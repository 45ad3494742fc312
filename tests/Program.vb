Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program once, through its own entry point (the application framework that opens
''' Form1), on a thread of its own, and runs the tests' code on that thread.
''' </summary>
Module Program
    Private mainWindow As Form

    Function Main() As Form
        If mainWindow Is Nothing Then
            Dim ui As New Thread(Sub() GetType(WindowsApplication1.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
            ui.SetApartmentState(ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
            mainWindow = WaitFor(Function() Application.OpenForms.OfType(Of WindowsApplication1.Form1).FirstOrDefault())
            ' Closing the program before the runner ends spares Mono's finalizers its windows.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() mainWindow.Invoke(New Action(AddressOf Application.Exit))
        End If
        Return mainWindow
    End Function

    Function OnUi(Of T)(f As Func(Of T)) As T
        Return Main().Invoke(f)
    End Function

    ''' <summary>Waits until f, run on the program's thread, gives something other than Nothing or False.</summary>
    Function WaitFor(Of T)(f As Func(Of T)) As T
        For i = 1 To 300
            Dim value As T = If(mainWindow Is Nothing, f(), OnUi(f))
            If value IsNot Nothing AndAlso Not value.Equals(False) Then Return value
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("nothing came in 30 s")
    End Function

    Function Find(Of T As Control)(parent As Control, name As String) As T
        Return parent.Controls.Find(name, True).Single()
    End Function

    ''' <summary>Selects an item as a user does: its list's tab first, then the item.</summary>
    Sub Pick(list As ListView, index As Integer)
        OnUi(Function()
                 Find(Of TabControl)(Main(), "TabControl1").SelectedTab = list.Parent
                 list.Items(index).Selected = True
                 Return True
             End Function)
    End Sub

    Function StatusText(window As Form, name As String) As String
        Return Find(Of StatusStrip)(window, "StatusStrip1").Items(name).Text
    End Function

    ''' <summary>Raises an event on a control or component as Windows Forms does, through its protected On... method.</summary>
    Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    ''' <summary>Hands a window's fetch (a BackgroundWorker) a reply as its result, as the worker does when it completes.</summary>
    Sub Reply(window As Form, worker As String, text As String)
        Dim fetch = window.GetType().GetProperty(worker, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window)
        window.BeginInvoke(New Action(Sub() Raise(fetch, "OnRunWorkerCompleted", New ComponentModel.RunWorkerCompletedEventArgs(text, Nothing, False))))
    End Sub

    ''' <summary>Waits for a message box, closes it and gives its text.</summary>
    Function CloseMessageBox() As String
        Dim box As Form = WaitFor(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm"))
        Dim text As String = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
        box.Invoke(New Action(AddressOf box.Close))
        Return text
    End Function
End Module
