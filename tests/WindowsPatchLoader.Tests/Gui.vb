Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread (the default form instances are kept per thread) and
''' answers the dialogs that they open: message boxes are recorded in Messages and closed, file and
''' folder dialogs take the next entry of Files (Nothing cancels them).
''' </summary>
Friend Module Gui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Friend ReadOnly Messages As New List(Of String)
    Friend ReadOnly Files As New Queue(Of String())
    ''' <summary>The test's own handler for other modal forms; it returns True when it took the form.</summary>
    Friend Other As Func(Of Form, Boolean)

    Sub New()
        Dim ui As New Thread(AddressOf Pump) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    Friend ReadOnly Property Main As Global.WindowsPatchLoader.Main
        Get
            Return Global.WindowsPatchLoader.My.MyProject.Forms.Main
        End Get
    End Property

    ''' <summary>Runs the action on the UI thread and rethrows what it threw.</summary>
    Friend Sub Run(action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Shows the Main form and clicks the menu item; a file dialog it opens gets the files.</summary>
    Friend Sub Click(item As Func(Of ToolStripMenuItem), ParamArray files As String())
        If files.Length > 0 Then Gui.Files.Enqueue(files)
        Run(Sub()
                Main.Show()
                item().PerformClick()
            End Sub)
    End Sub

    ''' <summary>Lets the UI thread handle its messages until the condition holds (at most 30 seconds).</summary>
    Friend Sub WaitFor(condition As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(30)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(condition(), "condition not met in 30 seconds")
    End Sub

    Private Sub Pump()
        ' The application framework (AuthenticationMode.Windows) gives the program the Windows user.
        Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
        For Each action In Work.GetConsumingEnumerable()
            action()
        Next
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            If Not form.Visible OrElse Not form.Modal Then Continue For
            Dim answered = form.DialogResult <> DialogResult.None
            If form.GetType().Name = "MessageBoxForm" AndAlso Not answered Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)))
                ' Posted, so that a message box of another thread wakes up to it.
                Dim box = form
                form.BeginInvoke(New MethodInvoker(Sub() box.DialogResult = DialogResult.OK))
            ElseIf form.GetType().Name = "DialogForm" AndAlso Not answered Then
                Dim dialog = form.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
                Dim answer = If(Files.Count > 0, Files.Dequeue(), Nothing)
                If answer Is Nothing Then
                    form.DialogResult = DialogResult.Cancel
                    Continue For
                ElseIf TypeOf dialog Is FolderBrowserDialog Then
                    CType(dialog, FolderBrowserDialog).SelectedPath = answer(0)
                Else
                    ' Mono's file dialog takes the names as if typed; closed this way it keeps them.
                    GetType(FileDialog).GetField("fileNames", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(dialog, answer)
                    GetType(FileDialog).GetField("disable_form_closed_event", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(dialog, True)
                End If
                form.DialogResult = DialogResult.OK
            ElseIf form.GetType().Assembly IsNot GetType(Form).Assembly AndAlso Other IsNot Nothing AndAlso Other(form) Then
                Other = Nothing
            End If
        Next
    End Sub
End Module
