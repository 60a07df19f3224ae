Imports System.Threading


''' <summary>
''' Runs test code on one long-lived Windows Forms thread, as the program runs on its own: the
''' program's default form instances (My.Forms) belong to the thread that made them.
''' </summary>
Public NotInheritable Class Ui
    Private Shared invoker As Control
    Private Shared ending As Boolean

    Friend Shared Sub EnsureStarted()
        If invoker IsNot Nothing Then Return
        ' the program looks for its ports (COMn) in the working folder: a fresh one per run
        If Environment.GetEnvironmentVariable("UCT_WORKDIR") IsNot Nothing Then Environment.CurrentDirectory = Environment.GetEnvironmentVariable("UCT_WORKDIR")
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(
            Sub()
                invoker = New Control()
                invoker.CreateControl()
                Dim h = invoker.Handle
                ready.Set()
                Do
                    System.Windows.Forms.Application.Run()
                Loop Until ending
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        ' at exit the UI thread is ended here, with its windows disposed, rather than aborted in
        ' the middle of a paint (which Mono reports as a failure of the whole run)
        AddHandler AppDomain.CurrentDomain.ProcessExit,
            Sub()
                Run(Sub()
                        ending = True
                        StopProgram()
                        For Each form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
                            form.Dispose()
                        Next
                        System.Windows.Forms.Application.ExitThread()
                    End Sub)
                t.Join(5000)
            End Sub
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
    ''' Starts the program afresh on the UI thread, as a user does after closing it: a new main
    ''' form whose Load runs as at start.
    ''' </summary>
    Public Shared Function StartProgram() As configTool
        Dim forms = UniversalConfigTool.My.MyProject.Forms
        StopProgram()
        forms.configTool = Nothing
        ' shared state starts afresh, as in a new process
        configTool.bIsBusy = ""
        globals.bAbort = False
        For Each table In {MainForm.tblLayoutLeft, MainForm.tblLayoutRight}
            AddHandler table.ControlAdded, Sub(sender, e) shownPanels.Add(e.Control)
        Next
        MainForm.Show()
        Return MainForm
    End Function

    ''' <summary>
    ''' Starts the program on the unit at a saved port, as the next start after choosing it does
    ''' (protocol 2 at 4800 baud is the ICP+).
    ''' </summary>
    Public Shared Function StartOnSavedPort(port As Byte, Optional protocol As Byte = 1, Optional baud As Integer = 9600) As configTool
        With UniversalConfigTool.My.MySettings.Default
            .RememberLastPort = True : .SavedPort = port : .SavedSerialProtocol = protocol : .savedBaud = baud
        End With
        Return StartProgram()
    End Function

    ''' <summary>The panels the main window shows, in its left and right tables.</summary>
    Public Shared Function Panels(main As configTool) As IEnumerable(Of Control)
        Return main.tblLayoutLeft.Controls.Cast(Of Control).Concat(main.tblLayoutRight.Controls.Cast(Of Control))
    End Function

    ''' <summary>A fresh folder, made the program's save folder (Options' "Folder for Log files").</summary>
    Public Shared Function NewSaveFolder() As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "uct-save-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        UniversalConfigTool.My.MySettings.Default.ConfigFileSavePath = folder
        Return folder
    End Function

    ''' <summary>What the unit now holds for a read command (or its answer to a write).</summary>
    Public Shared Function UnitHolds(main As configTool, command As String) As String
        Return globals.device.doTxRx(main.bhPort, command)
    End Function

    ''' <summary>Picks the listed unit on the port in the Find Devices dialog, as a user does.</summary>
    Public Shared Sub WhenFindDevicesListsPick(port As String)
        WhenShown(Of frmComms)(
            Sub(dialog)
                dialog.cmbPorts.SelectedIndex = dialog.cmbPorts.Items.Cast(Of String).ToList().FindIndex(Function(item) item.StartsWith(port & ":"))
                dialog.btnButton.PerformClick()
            End Sub,
            Function(dialog) dialog.btnButton.Text = "Select")
    End Sub

    ''' <summary>Every panel the last run showed, those a unit switch took out too: they go on polling.</summary>
    Private Shared ReadOnly shownPanels As New List(Of Control)

    ''' <summary>
    ''' Lets the last run go, as its closing does (without ending the test's UI loop): the other
    ''' windows close, its timers stop polling and its ports close.
    ''' </summary>
    Public Shared Sub StopProgram()
        Dim last = UniversalConfigTool.My.MyProject.Forms.configTool
        ' the other windows first, as closing one can start a panel's polling again
        For Each other In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot last).ToList()
            other.Close()
        Next
        StopTimers(last)
        shownPanels.ForEach(AddressOf StopTimers)
        shownPanels.Clear()
        If last.bhPort IsNot Nothing AndAlso last.bhPort.portOpen Then last.bhPort.portOpen = False
        If last.bhOrbPort IsNot Nothing AndAlso last.bhOrbPort.portOpen Then last.bhOrbPort.portOpen = False
    End Sub

    ''' <summary>Stops the timers of a control and of every control in it (its panels poll the unit).</summary>
    Private Shared Sub StopTimers(control As Control)
        For Each field In control.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            Dim timer = TryCast(field.GetValue(control), System.Windows.Forms.Timer)
            If timer IsNot Nothing Then timer.Enabled = False
        Next
        For Each child As Control In control.Controls
            StopTimers(child)
        Next
    End Sub

    ''' <summary>Keeps the UI running until the condition holds; fails after the timeout.</summary>
    Public Shared Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The text of a message box the program shows (Mono's MessageBoxForm).</summary>
    Public Shared Function MessageText(box As Form) As String
        Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return CStr(field.GetValue(box))
    End Function

    ''' <summary>Clicks a link label's first link, as a user would.</summary>
    Public Shared Sub ClickLink(link As LinkLabel)
        Dim onLinkClicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onLinkClicked.Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>Whether the link's text is drawn where it lies: its link colour shows within its bounds.</summary>
    Public Shared Function LinkTextShown(link As LinkLabel) As Boolean
        Using picture As New System.Drawing.Bitmap(link.Width, link.Height)
            link.DrawToBitmap(picture, New System.Drawing.Rectangle(System.Drawing.Point.Empty, link.Size))
            For x = 0 To picture.Width - 1
                For y = 0 To picture.Height - 1
                    If picture.GetPixel(x, y).ToArgb() = link.LinkColor.ToArgb() Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    ''' <summary>Presses a message box's button by its text (Yes, No, OK ...).</summary>
    Public Shared Sub Press(box As Form, text As String)
        box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>Answers the next message box, as a user would.</summary>
    Public Shared Sub WhenMessageBox(answer As Action(Of Form))
        WhenShown(Of Form)(answer, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub
End Class
