''' <summary>
''' The program's start (configTool's Load) with no serial port, and Help ▸ About.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartWithNoUnitOffersQuitAndLeavesTheEmptyMainWindow()
        Ui.Run(
            Sub()
                Dim noUnitText As String = Nothing
                ' configTool's Load shows frmComms during StartProgram, so this answer is queued
                ' beforehand. It is checked on a 200 ms timer, and the condition waits until the
                ' button reads "Quit", which is the dialog's no-port state.
                Ui.WhenShown(Of frmComms)(
                    Sub(dialog)
                        noUnitText = dialog.lblDescription.Text
                        ' Choosing Quit here leaves the main window open without a unit. The
                        ' asserts below check that empty state.
                        dialog.btnButton.PerformClick()
                    End Sub,
                    Function(dialog) dialog.btnButton.Text = "Quit")
                Dim main = Ui.StartProgram()

                Assert.Contains("No Serial Ports could be detected", noUnitText)
                Assert.True(main.Visible)
                ' A port number of 0 means no serial port was chosen.
                Assert.Equal(0, CInt(globals.sPort))
                Assert.False(main.tblLayoutLeft.Visible)
                Assert.Equal(0, main.tblLayoutRight.Controls.Count)
                Assert.False(main.mnuReadUnitSettings.Enabled)
                Assert.True(main.mnuSerialPort.Enabled)
                ' Only the entries still visible are compared, so the unit-specific menus must be
                ' hidden and just File, Tools and Help remain.
                Assert.Equal({"&File", "&Tools", "&Help"}, main.mnuMain.Items.Cast(Of ToolStripItem).Where(Function(i) i.Visible).Select(Function(i) i.Text).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTitleAndVersion()
        Ui.Run(
            Sub()
                ' The no-port dialog is dismissed the same way as in the first test, so About is
                ' opened on a program started without a unit.
                Ui.WhenShown(Of frmComms)(Sub(dialog) dialog.btnButton.PerformClick(), Function(dialog) dialog.btnButton.Text = "Quit")
                Ui.StartProgram()
                Dim shown As String = Nothing
                Ui.WhenShown(Of frmAbout)(
                    Sub(about)
                        shown = about.lblTitle.Text & " " & about.lblVersion.Text
                        about.OKButton.PerformClick()
                    End Sub)
                Ui.MainForm.AboutToolStripMenuItem.PerformClick()
                Dim info = UniversalConfigTool.My.MyProject.Application.Info
                Assert.Equal(info.Title & " Version " & info.Version.ToString(), shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub J48_MfgArgumentOpensTheManufacturingScreenAtStart()
        Ui.Run(
            Sub()
                ' the program started as "UniversalConfigTool.exe mfg" (My.Application is the UI thread's own)
                Dim commandLine = GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                ' This sets the non-public InternalCommandLine of the UI thread's My.Application
                ' to {"mfg"}, so the program's start sees the mfg argument.
                commandLine.SetValue(UniversalConfigTool.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)({"mfg"}))
                Try
                    Ui.WhenShown(Of frmComms)(Sub(dialog) dialog.btnButton.PerformClick(), Function(dialog) dialog.btnButton.Text = "Quit")
                    Dim shown = False
                    Ui.WhenShown(Of frmICPManufacturing)(
                        Sub(screen)
                            shown = True
                            screen.Close()
                        End Sub)
                    Ui.StartProgram()
                    Assert.True(shown)
                Finally
                    ' The Finally clears the argument even when an assert fails, so later tests on
                    ' the same UI thread start with an empty command line.
                    commandLine.SetValue(UniversalConfigTool.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)({}))
                End Try
            End Sub)
    End Sub
End Class
