Imports System.Threading

' The tests share one UI thread and the default form instances, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one thread with a message loop, the way the program runs its forms: the
''' default form instances (My.Forms) and the WebClient events belong to that thread.
''' </summary>
Public Module Ui
    Private ReadOnly marshal As Control = StartLoop()

    Private Function StartLoop() As Control
        Dim ready As New ManualResetEvent(False)
        Dim target As Control = Nothing
        Dim t As New Thread(Sub()
                                target = New Control()
                                target.CreateControl()
                                Dim unused = target.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        Return target
    End Function

    Public Sub Run(ByVal action As Action)
        marshal.Invoke(action)
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the timeout.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A fresh main window, as the program's default instance, shown and loaded.</summary>
    Public Function NewStartup() As startup
        App.MyProject.Forms.startup = Nothing
        Dim form As startup = App.MyProject.Forms.startup
        form.Show()
        Return form
    End Function

    ''' <summary>Answers the next modal dialog that opens on the UI thread.</summary>
    Public Sub CloseNextDialog(ByVal answer As Action(Of Form))
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Windows.Forms.Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If Not known.Contains(f) AndAlso f.Modal Then
                                           timer.Stop()
                                           answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks a control that has no PerformClick (a picture, a label).</summary>
    Public Sub Click(ByVal target As Control)
        target.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub
End Module
