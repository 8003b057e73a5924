Imports System.Collections.Concurrent
Imports System.Threading
Imports System.Threading.Tasks

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user does. One thread runs every window, as in the program;
''' the test waits for a window to open and acts on it through that thread.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private marshal As Control
    Private current As Task
    Public Const Patience As Integer = 30000

    Private Sub EnsureThread()
        If marshal IsNot Nothing Then Return
        ' Mono's file dialogs start in the Desktop folder and refuse any name while it is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify))
        Dim ready As New ManualResetEventSlim
        Dim t As New Thread(Sub()
                                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                                marshal = New Control()
                                marshal.CreateControl()
                                Dim h As IntPtr = marshal.Handle
                                ready.Set()
                                For Each a As Action In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.Wait()
    End Sub

    ''' <summary>Runs the work on the window thread and returns at once; the task ends with it.</summary>
    Public Function Start(ByVal a As Action) As Task
        EnsureThread()
        If current IsNot Nothing AndAlso Not current.IsCompleted Then
            ' A failed test left its windows open: close them, so that its program ends first.
            Act(Sub() Application.OpenForms.Cast(Of Form)().Reverse().ToList().ForEach(Sub(f) f.Close()))
            If Not CType(current, IAsyncResult).AsyncWaitHandle.WaitOne(Patience) Then Requit()
            CType(current, IAsyncResult).AsyncWaitHandle.WaitOne(Patience)
        End If
        Dim done As New TaskCompletionSource(Of Boolean)
        work.Add(Sub()
                     Try
                         a()
                         done.SetResult(True)
                     Catch ex As Exception
                         done.SetException(ex)
                     End Try
                 End Sub)
        current = done.Task
        Return current
    End Function

    ''' <summary>Runs f on the window thread while a window is open there, and returns its result.</summary>
    Public Function Invoke(Of T)(ByVal f As Func(Of T)) As T
        Dim r As IAsyncResult = marshal.BeginInvoke(f)
        Dim i As Integer = WaitHandle.WaitAny(New WaitHandle() {r.AsyncWaitHandle, CType(current, IAsyncResult).AsyncWaitHandle}, Patience)
        If i = 1 AndAlso Not r.IsCompleted Then
            current.Wait()
            Throw New InvalidOperationException("The program ended before the window thread answered.")
        End If
        If i = WaitHandle.WaitTimeout Then Throw New TimeoutException("The window thread did not answer.")
        Return CType(marshal.EndInvoke(r), T)
    End Function

    Public Sub Invoke(ByVal a As Action)
        Invoke(Function()
                   a()
                   Return True
               End Function)
    End Sub

    ''' <summary>Queues a user action (a click that may open a modal window) and returns at once.</summary>
    Public Sub Act(ByVal a As Action)
        marshal.BeginInvoke(a)
    End Sub

    Public Sub Click(ByVal item As Object)
        Act(Sub() item.PerformClick())
    End Sub

    ''' <summary>Waits until a window that matches is shown and returns it.</summary>
    Public Function WaitForm(ByVal match As Func(Of Form, Boolean), ByVal what As String) As Form
        Dim until As Date = Now.AddMilliseconds(Patience)
        Do
            Dim found As Form = Invoke(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso match(f)))
            If found IsNot Nothing Then Return found
            If Now > until Then Throw New TimeoutException("No " & what & " window opened; open: " & OpenFormNames())
            Thread.Sleep(100)
        Loop
    End Function

    Public Function WaitFor(Of T As Form)() As T
        Return CType(WaitForm(Function(f) TypeOf f Is T, GetType(T).Name), T)
    End Function

    Public Function OpenFormNames() As String
        Return Invoke(Function() String.Join(", ", Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Select(Function(f) f.GetType().Name & " '" & f.Text & "'")))
    End Function

    ''' <summary>Waits out the trial notice and closes it with its own button once it allows.</summary>
    Public Sub Nag()
        Dim f As frm_ManagedNG = WaitFor(Of frm_ManagedNG)()
        Dim until As Date = Now.AddMilliseconds(Patience)
        Do Until Invoke(Function() f.Button1.Enabled)
            If Now > until Then Throw New TimeoutException("The trial notice never let itself be closed.")
            Thread.Sleep(200)
        Loop
        Click(f.Button1)
        Dim gone As Date = Now.AddMilliseconds(Patience)
        Do While Invoke(Function() (f.Visible OrElse f.Modal) AndAlso Not f.IsDisposed)
            If Now > gone Then Throw New TimeoutException("The trial notice stayed open.")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Answers the next message box with the button of that text and returns its message.</summary>
    Public Function Answer(ByVal button As String) As String
        Dim box As Form = WaitForm(Function(f) f.GetType().Name = "MessageBoxForm", "message box")
        Dim message As String = Invoke(Function() String.Join(" ", Descendants(box).OfType(Of Label)().Select(Function(l) l.Text)) & MessageText(box))
        Dim target As Button = Invoke(Function() Descendants(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button))
        Click(target)
        ' A box's click and the next look at the windows may run in one turn of its loop, and the windows under it stay
        ' disabled (a click on them is lost) until that loop ends: the next step waits until the box is gone and not modal.
        Dim until As Date = Now.AddMilliseconds(Patience)
        Try
            Do While Now < until AndAlso Invoke(Function() (box.Visible OrElse box.Modal) AndAlso Not box.IsDisposed)
                Thread.Sleep(50)
            Loop
        Catch ex As InvalidOperationException ' the program ended with the box
        End Try
        Return message
    End Function

    Private Function MessageText(ByVal box As Form) As String
        Dim field As Reflection.FieldInfo = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(box)))
    End Function

    Public Function Descendants(ByVal c As Control) As IEnumerable(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    ''' <summary>Types a file name into the open or save file dialog and accepts it.</summary>
    Public Sub ChooseFile(ByVal path As String)
        Dim dialog As Form = WaitForm(Function(f) f.GetType().Name = "DialogForm", "file dialog")
        Invoke(Sub()
                   Dim owner As Object = dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                   Dim ft As Type = GetType(FileDialog)
                   Dim nameBox As ComboBox = CType(ft.GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner), ComboBox)
                   nameBox.Text = path
               End Sub)
        Dim accept As Button = Invoke(Function() CType(GetType(FileDialog).GetField("openSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)), Button))
        Click(accept)
    End Sub

    ''' <summary>Waits for the task (the program or a dialog) to end.</summary>
    Public Sub Finish(ByVal program As Task)
        If Not program.Wait(Patience \ 3) Then Requit()
        If Not program.Wait(Patience) Then Throw New TimeoutException("The program did not end; open: " & OpenFormNames())
    End Sub

    ''' <summary>Mono posts the quit to the main window as that window is destroyed, and now and then drops it
    ''' with the window; once no window of the program is left, the quit goes again to the harness's own window.</summary>
    Private Sub Requit()
        Dim swf As Reflection.Assembly = GetType(Form).Assembly, msg As Type = swf.GetType("System.Windows.Forms.Msg")
        Dim post As Reflection.MethodInfo = swf.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Try
            Invoke(Sub()
                       If Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible) Then post.Invoke(Nothing, {marshal.Handle, [Enum].ToObject(msg, &H12), IntPtr.Zero, IntPtr.Zero})
                   End Sub)
        Catch ex As InvalidOperationException ' the program ended meanwhile
        End Try
    End Sub
End Module
