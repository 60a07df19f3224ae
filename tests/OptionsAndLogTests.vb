Imports System.Diagnostics
Imports System.IO
Imports UniversalConfigTool.My

''' <summary>
''' Port and baud preferences (J06), the sync-software warning (J07), Tools ▸ Options (J08) and
''' the event log window (J35), reached from the main window against the unit simulator.
''' </summary>
Public Class OptionsAndLogTests

    ''' <summary>The file name box of Mono's file dialog (it holds the dialog's *.bhs name), where a user types a name.</summary>
    Private Shared Function FileNameBox(dialog As Control) As ComboBox
        ' Searches depth first and returns the first ComboBox whose text ends in .bhs. When there
        ' is none it returns Nothing, and callers then fail when they set Text.
        For Each child As Control In dialog.Controls
            If TypeOf child Is ComboBox AndAlso child.Text.EndsWith(".bhs") Then Return DirectCast(child, ComboBox)
            Dim inner = FileNameBox(child)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub J06_ChosenPortsAndBaudsAreSavedAndRestrictTheNextScan_RemoveDeletesThem()
        ' The preferences file lives in the user's Documents folder, and Remove must delete it.
        Dim prefsFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "PortAndBaudPrefs.txt")
        Using first As New SimulatedUnit(3, "RM4010 V4.26"), second As New SimulatedUnit(4, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Dim panel = main.myctlRSSIpanel
                    Ui.WhenShown(Of PortandBaudPref)(
                        Sub(dialog)
                            ' Only COM4 is ticked, and with 4800 and 115200 cleared only 9600 is
                            ' left, as the asserts below expect.
                            dialog.chkListPorts.SetItemChecked(dialog.chkListPorts.FindStringExact("COM4"), True)
                            dialog.chk4800.Checked = False
                            dialog.chk115200.Checked = False
                            dialog.btnOk.PerformClick()
                        End Sub)
                    main.PortUnitSelectionPreferencesToolStripMenuItem.PerformClick()
                    ' The preferences are checked both in memory and as read back from the file.
                    Assert.Equal({"COM4"}, configTool.PortPreferences.Ports.ToArray())
                    Assert.Equal({9600}, PortBaudPrefs.DeserializeMe(prefsFile).Bauds.ToArray())

                    Dim listed As String() = Nothing
                    ' The predicate selects the port dialog in its Select stage, and listed
                    ' records what the scan offers.
                    Ui.WhenShown(Of frmComms)(
                        Sub(dialog)
                            listed = dialog.cmbPorts.Items.Cast(Of String).ToArray()
                            dialog.cmbPorts.SelectedIndex = 0
                            dialog.btnButton.PerformClick()
                        End Sub,
                        Function(dialog) dialog.btnButton.Text = "Select")
                    main.mnuSerialPort.PerformClick()
                    ' The scan is restricted to the saved COM4, so it offers a single entry
                    ' starting "COM4:" even though COM3 also has a unit.
                    Assert.Single(listed)
                    Assert.StartsWith("COM4:", listed(0))
                    Assert.EndsWith("on COM4", main.Text)
                    ' The previous unit's signal panel keeps polling after the switch, so it is
                    ' stopped here, as in J03.
                    panel.EndUpdates()

                    ' ticking Select All loads the detected ports once, every row then ticked
                    Dim detections = 0, detectedOnTick = 0, allTicked = False
                    Ui.WhenShown(Of PortandBaudPref)(
                        Sub(dialog)
                            ' Counts each time the group box reads "Detecting Ports...", that is,
                            ' each detection of the ports.
                            AddHandler dialog.grpPort.TextChanged, Sub() If dialog.grpPort.Text = "Detecting Ports..." Then detections += 1
                            ' Ticking row 0, Select All, must run detection exactly once by the
                            ' time the tick returns and leave every row ticked.
                            dialog.chkListPorts.SetItemChecked(0, True)
                            detectedOnTick = detections
                            allTicked = dialog.chkListPorts.CheckedItems.Count = dialog.chkListPorts.Items.Count
                            ' Remove deletes the saved preferences; Cancel then closes without
                            ' saving new ones.
                            dialog.btnRemove.PerformClick()
                            dialog.btnCancel.PerformClick()
                        End Sub)
                    main.PortUnitSelectionPreferencesToolStripMenuItem.PerformClick()
                    Assert.Equal(1, detectedOnTick)
                    Assert.True(allTicked)
                    Assert.False(File.Exists(prefsFile))
                    ' Clears the in-memory preferences, so later tests scan every port.
                    configTool.PortPreferences = Nothing
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J07_SyncSoftwareWarningStopsTheProcessOnYes()
        ' a process named wmdc, as Windows Mobile Device Center runs
        Dim wmdc = Path.Combine(Environment.CurrentDirectory, "wmdc")
        ' Copying the sleep program under the name wmdc gives a process named wmdc that runs for
        ' 300 s unless stopped.
        File.Copy("/bin/sleep", wmdc, True)
        Dim running = Process.Start(wmdc, "300")
        Try
            Ui.Run(
                Sub()
                    ' Port 0 makes the start open the port dialog, where the warning is shown.
                    MySettings.Default.SavedPort = 0
                    Dim warning As String = Nothing
                    ' The predicate waits until the dialog shows Quit with the process link
                    ' visible. The handler records the warning, arranges a Yes to the stop
                    ' question, clicks the link, and then quits.
                    Ui.WhenShown(Of frmComms)(
                        Sub(dialog)
                            warning = dialog.lblProcesses.Text
                            Ui.WhenMessageBox(Sub(box) Ui.Press(box, "Yes"))
                            Ui.ClickLink(dialog.linkActive)
                            dialog.btnButton.PerformClick()
                        End Sub,
                        Function(dialog) dialog.btnButton.Text = "Quit" AndAlso dialog.linkActive.Visible)
                    Ui.StartProgram()
                    Assert.StartsWith("Windows Mobile Device Center has been", warning)
                End Sub)
            ' The process must end within 5 s of the Yes.
            Assert.True(running.WaitForExit(5000))
        Finally
            ' The sleep is killed if it is still running, so it does not outlive the test.
            If Not running.HasExited Then running.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub J08_OptionsAreKeptInTheSettings()
        ' A fresh folder under the temp path, so the saved path can be compared exactly.
        Dim folder = Path.Combine(Path.GetTempPath(), "uct-options-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_Options)(
                        Sub(dialog)
                            ' what the grid does when a user picks a value
                            Dim properties = ComponentModel.TypeDescriptor.GetProperties(dialog.userPropertyGrid.SelectedObject)
                            ' Setting values through the property descriptors goes through the
                            ' same path the grid uses when a user picks a value.
                            properties.Find("UseLastPort", False).SetValue(dialog.userPropertyGrid.SelectedObject, False)
                            properties.Find("bLogSerial", False).SetValue(dialog.userPropertyGrid.SelectedObject, True)
                            ' The folder browser is recognised by its tree view, since its title
                            ' is not checked.
                            Ui.WhenShown(Of Form)(
                                Sub(browser)
                                    ' the user picks the folder in the tree
                                    Ui.MainForm.dlgSelectFolder.SelectedPath = folder
                                    Ui.Press(browser, "OK")
                                End Sub, Function(f) f.Controls.OfType(Of TreeView)().Any())
                            dialog.btnFolder.PerformClick()
                            dialog.cmdDone.PerformClick()
                        End Sub)
                    main.OptionsToolStripMenuItem.PerformClick()
                    ' what the next start reads
                    MySettings.Default.Reload()
                    Try
                        ' Settings were reloaded just above, so these asserts see only what was
                        ' saved, not values held in memory.
                        Assert.False(MySettings.Default.RememberLastPort)
                        Assert.True(MySettings.Default.SerialLog)
                        Assert.Equal(folder, MySettings.Default.ConfigFileSavePath)
                    Finally
                        ' Restores the defaults, so later tests neither log serial traffic nor
                        ' forget the last port.
                        MySettings.Default.RememberLastPort = True
                        MySettings.Default.SerialLog = False
                        MySettings.Default.Save()
                        globals.bLogSerialActivity = False
                    End Try
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J35_EventLogOpensEditsAndSavesAs()
        Dim saveFolder = Ui.NewSaveFolder()
        Dim copy = Path.Combine(saveFolder, "copy.bhs")
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Dim title As String = Nothing, first As String = Nothing, reopened As String = Nothing
                    Ui.WhenShown(Of frm_EventLog)(
                        Sub(editor)
                            ' The editor opens on the unit's log, named after serial 100234, and
                            ' its first text is taken before any edit.
                            title = editor.Text
                            first = editor.txtFileContent.Text
                            ' The appended line reaches only copy.bhs, through Save As; the log
                            ' itself is never saved.
                            editor.txtFileContent.AppendText("checked by J35")
                            Ui.WhenShown(Of Form)(
                                Sub(dialog)
                                    FileNameBox(dialog).Text = copy
                                    Ui.Press(dialog, "Save")
                                End Sub, Function(f) f.Text = "Save As")
                            editor.SaveAsToolStripMenuItem.PerformClick()
                            Ui.WhenShown(Of Form)(
                                Sub(dialog)
                                    ' Reopening the original log must show it without the appended
                                    ' line, proving that Save As left it unchanged.
                                    FileNameBox(dialog).Text = Path.Combine(saveFolder, "100234.bhs")
                                    Ui.Press(dialog, "Open")
                                End Sub, Function(f) f.Text = "Open")
                            editor.OpenToolStripMenuItem.PerformClick()
                            reopened = editor.txtFileContent.Text
                            editor.ExitToolStripMenuItem.PerformClick()
                        End Sub)
                    main.mnuViewEventLog.PerformClick()
                    Assert.Equal("100234.bhs", title)
                    Assert.Contains("RM4010", first)
                    Assert.DoesNotContain("checked by J35", reopened)
                End Sub)
        End Using
        ' After the program ends, the copy holds the log's text with the appended line at its end.
        Assert.EndsWith("checked by J35", File.ReadAllText(copy))
    End Sub
End Class
