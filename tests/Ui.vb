Imports System.Threading


''' <summary>
''' Runs test code on one long-lived Windows Forms thread, as the program runs on its own: the
''' program's default form instances (My.Forms) belong to the thread that made them.
''' </summary>
Public NotInheritable Class Ui
    Private Shared invoker As Control

    Private Shared Sub EnsureStarted()
        If invoker IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(
            Sub()
                invoker = New Control()
                invoker.CreateControl()
                Dim h = invoker.Handle
                ready.Set()
                Do
                    System.Windows.Forms.Application.Run()
                Loop
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs the action on the UI thread and rethrows what it threw.</summary>
    Public Shared Sub Run(action As Action)
        EnsureStarted()
        Dim failure As Exception = Nothing
        invoker.Invoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>
    ''' Answers the next form of type T that is shown and satisfies the condition, as a user would:
    ''' call from the UI thread before the code that shows it.
    ''' </summary>
    Public Shared Sub WhenShown(Of T As Form)(answer As Action(Of T), Optional condition As Func(Of T, Boolean) = Nothing)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In System.Windows.Forms.Application.OpenForms
                    Dim candidate = TryCast(f, T)
                    If candidate IsNot Nothing AndAlso candidate.Visible AndAlso (condition Is Nothing OrElse condition(candidate)) Then
                        timer.Stop()
                        timer.Dispose()
                        answer(candidate)
                        Return
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ''' <summary>The program's main form, as My.Forms holds it.</summary>
    Public Shared ReadOnly Property MainForm As configTool
        Get
            Return UniversalConfigTool.My.MyProject.Forms.configTool
        End Get
    End Property

    ''' <summary>
    ''' Starts the program afresh on the UI thread: a new main form whose Load runs as at start.
    ''' </summary>
    Public Shared Function StartProgram() As configTool
        UniversalConfigTool.My.MyProject.Forms.configTool = Nothing
        MainForm.Show()
        Return MainForm
    End Function
End Class
