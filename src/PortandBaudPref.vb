' A dialog that lets the user pick serial ports and baud rates (4800, 9600, 115200) and saves the
' choice to PortAndBaudPrefs.txt in the Documents folder. The constructor fills the port
' checklist, then ReadPrefs ticks the saved ports and rates from configTool.PortPreferences. Both
' port lists built here put "Select All" at index 0. Ticking it loads the WMI-detected ports, and
' unticking it by hand loads a fixed COM1–COM99 list. The three Baud flags mirror the rate
' checkboxes and are what LoadSelectedItems and SavePortPrefs turn into Prefs.Bauds. Handlers are
' detached around programmatic checkbox changes so the select-all and per-rate handlers do not
' undo each other, and Option Compare Text makes "=" string comparisons case-insensitive.
Option Compare Text

Public Class PortandBaudPref
    ''' <summary>
    ''' Baud4800, Baud9600 and Baud115200 mirror the three rate checkboxes; LoadSelectedItems and
    ''' SavePortPrefs build Prefs.Bauds from these flags, not from the checkboxes.
    ''' </summary>
    Public Baud4800 As Boolean
    Public Baud9600 As Boolean
    Public Baud115200 As Boolean
    ''' <summary>
    ''' Result of the dialog: OK rebuilds it before saving, and Cancel either clears it or replaces
    ''' it with the configured preferences.
    ''' </summary>
    Public Prefs As New PortBaudPrefs
    Public InheritedPrefs As New PortBaudPrefs
    ''' <summary>
    ''' Raised while CheckListItemCheck unticks "Select All" itself, marking that change as
    ''' programmatic rather than a user click.
    ''' </summary>
    Public CalledFromEvent As Boolean = False
    ''' <summary>
    ''' True when configTool.PortPreferences returned an object at load; Cancel uses it to choose
    ''' between clearing Prefs and taking the configured preferences.
    ''' </summary>
    Public StartWithPref As Boolean = False

    ''' <summary>
    ''' Cache filled by DetectComPorts; once it holds any entry, later detections return it without
    ''' querying WMI.
    ''' </summary>
    Public detected_port_strings As List(Of String)

    Public Sub New(ByVal currentPref As PortBaudPrefs)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        chkListPorts.ThreeDCheckBoxes = True
        ' Ports must be in the list before ReadPrefs, because each saved port is ticked by looking
        ' it up there.
        LoadPorts()

        ReadPrefs()

        chkListPorts.CheckOnClick = True

    End Sub

    ''' <summary>
    ''' Ticks the saved ports and rates; with no saved object, all three rates and the rate
    ''' select-all box are ticked.
    ''' </summary>
    Private Sub ReadPrefs()
        Dim savedPrefs As PortBaudPrefs = Nothing     ' may return nothing

        ' get a PortBaudPrefs object for the config tool
        savedPrefs = configTool.PortPreferences

        ' if reading did not return an object, set StartWithPref to hint that
        ' defaults should be checked
        If (savedPrefs Is Nothing) Then
            StartWithPref = False
        Else
            StartWithPref = True
        End If

        ' Check individual ports
        If (Not savedPrefs Is Nothing) Then
            For Each prefItem In savedPrefs.Ports
                ' FindString returns the first item that begins with the text, ignoring case, and
                ' ports missing from the list are skipped. Ticking a saved "Select All" at index 0
                ' raises CheckListItemCheck, which reloads the list with detected ports and ticks
                ' them all.
                Dim iPos As Integer = chkListPorts.FindString(prefItem)
                If (iPos <> -1) Then
                    chkListPorts.SetItemCheckState(iPos, CheckState.Checked)
                End If
            Next
        End If



        ' Set all the selections.  If none are given for baud, check all of them.
        ' Disconnect events
        RemoveHandler chk4800.CheckedChanged, AddressOf chk4800_CheckedChanged
        RemoveHandler chk9600.CheckedChanged, AddressOf chk9600_CheckedChanged
        RemoveHandler chk115200.CheckedChanged, AddressOf chk115200_CheckedChanged
        RemoveHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged

        ' The handlers detached above keep these assignments from running chkSelect_CheckedChanged
        ' or the per-rate handlers, which would re-tick or clear the other boxes.
        If (savedPrefs Is Nothing) Then
            chkSelect.Checked = True
            chk4800.Checked = True
            Baud4800 = True
            chk9600.Checked = True
            Baud9600 = True
            chk115200.Checked = True
            Baud115200 = True
        ElseIf (savedPrefs.Bauds.Count = 3) Then
            ' A saved list with three rates counts as all rates and also ticks the rate select-all
            ' box.
            chkSelect.Checked = True
            chk4800.Checked = True
            Baud4800 = True
            chk9600.Checked = True
            Baud9600 = True
            chk115200.Checked = True
            Baud115200 = True
        Else
            ' Otherwise only the listed rates are ticked, and chkSelect and the flags of the other
            ' rates stay as they were. An empty saved list leaves no rate ticked.
            For Each prefItem In savedPrefs.Bauds
                Select Case prefItem
                    Case 4800
                        chk4800.Checked = True
                        Baud4800 = True
                    Case 9600
                        chk9600.Checked = True
                        Baud9600 = True
                    Case 115200
                        chk115200.Checked = True
                        Baud115200 = True
                End Select
            Next
        End If

        ' Reconnect events
        AddHandler chk4800.CheckedChanged, AddressOf chk4800_CheckedChanged
        AddHandler chk9600.CheckedChanged, AddressOf chk9600_CheckedChanged
        AddHandler chk115200.CheckedChanged, AddressOf chk115200_CheckedChanged
        AddHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged

    End Sub

    Private Function Find_SelectAll(ByVal s As String) As Boolean
        ' Under Option Compare Text this match ignores case, so "select all" is found too.
        Return s = "Select All"
    End Function

    Private Function is_Select_All_checked_in_chkListPorts() As Boolean
        ' Index 0 is where both lists built here put "Select All"; an empty list counts as not
        ' ticked.
        If chkListPorts.Items.Count > 0 Then
            Return chkListPorts.GetItemChecked(0)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when the configured port list contains a "Select All" entry, matched through
    ''' Find_SelectAll.
    ''' </summary>
    Private Function is_Select_All_in_PortPreferences() As Boolean
        ' find "Select All" in the Port Preferences.Ports list
        Dim iIndex As Integer
        Dim portStrings As List(Of String) = configTool.PortPreferences.Ports
        iIndex = portStrings.FindIndex(AddressOf Find_SelectAll)
        Return iIndex > -1
    End Function

    Private Sub LoadPorts()
        Dim bSelectAll As Boolean

        ' Take action based on the status of the "Select All" checkbox
        bSelectAll = is_Select_All_checked_in_chkListPorts()
        ' A ticked "Select All" asks for the detected list; otherwise the fixed COM1–COM99 list is
        ' loaded.
        If (bSelectAll) Then
            LoadPorts_Detect()
        Else
            LoadPorts_Static_List()
        End If

    End Sub

    Private Sub LoadPorts_Detect()
        Dim sTitle As String = grpPort.Text
        ' The group caption shows progress while WMI is queried and is put back afterwards.
        grpPort.Text = "Detecting Ports..."

        chkListPorts.Items.Clear()
        ' After the first detection this returns the cached list, so ticking "Select All" again
        ' does not query WMI.
        Dim detected_ports_list_array As String() = DetectComPorts().ToArray

        ' load the detected Ports into the list box for viewing
        chkListPorts.Items.AddRange(detected_ports_list_array)

        ' restore the title
        grpPort.Text = sTitle
    End Sub

    Private Sub LoadPorts_Static_List()
        chkListPorts.Items.Clear()
        ' Gives 100 entries: "Select All" followed by COM1 to COM99.
        Dim static_port_list_array As String() = Get_list_of_ComPorts().ToArray

        ' load the static Ports into the list box for viewing
        chkListPorts.Items.AddRange(static_port_list_array)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' With no saved preferences, Cancel leaves Prefs empty; otherwise Prefs becomes whatever
        ' configTool.PortPreferences returns.
        If StartWithPref = False Then
            Prefs.Ports.Clear()
            Prefs.Bauds.Clear()
        Else
            Prefs = configTool.PortPreferences
        End If
        Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim bOK As Boolean


        ' Prefs.Ports and Prefs.Bauds are rebuilt from the current ticks before the checks below.
        LoadSelectedItems()
        bOK = True

        ' if preference includes all ports, it is not a preference at all but all ports.

        If (Prefs.Ports.Count >= chkListPorts.Items.Count) Then
            ' A ticked index 0 stops LoadSelectedItems after one entry, so this count only reaches
            ' the item count for very short lists. For example, detection found nothing, the list
            ' is just "Select All", it is ticked, and 1 >= 1 saves "Select All".
            Prefs.Ports.Clear()
            Prefs.Ports.Add("Select All")
        End If

        ' A choice with no ticked port is saved as "Select All".
        If Prefs.Ports.Count < 1 Then
            Prefs.Ports.Add("Select All")
        End If
        ' No ticked rate means all rates. Only the flags are set here, and SavePortPrefs rebuilds
        ' Prefs.Bauds from them before writing.
        If Prefs.Bauds.Count < 1 Then
            Baud4800 = True
            Baud9600 = True
            Baud115200 = True
        End If

        ' bOK is never cleared, so OK always saves and closes.
        If bOK Then
            SavePortPrefs()
            Close()
        End If

    End Sub
    ''' <summary>
    ''' ItemCheck fires before the item's state changes, so e.NewValue, not GetItemChecked, tells
    ''' which way the click goes.
    ''' </summary>
    Private Sub CheckListItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkListPorts.ItemCheck
        ' Temporarily remove the handler to prevent recursion
        Dim bSelectAllChecked As Boolean

        ' Detached while this handler reloads and ticks items, since each SetItemChecked would
        ' raise ItemCheck again.
        RemoveHandler chkListPorts.ItemCheck, AddressOf CheckListItemCheck


        If (e.Index = 0) Then
            'check if all were selected, and if so keep all other checked
            bSelectAllChecked = e.NewValue = CheckState.Checked

            ' Ticking "Select All" replaces the list with the detected ports; unticking it by hand
            ' swaps back to the static COM1–COM99 list.
            If bSelectAllChecked Then
                LoadPorts_Detect()
            Else
                ' if CalledFromEvent, we are already in the process of 
                ' handling one.  If e.Index changes outside of programmatic 
                ' intervention, reload the ports.
                If Not CalledFromEvent Then
                    LoadPorts_Static_List()
                End If
            End If

            If bSelectAllChecked Then
                ' check all the items in the checklist
                Dim m As Integer
                ' Every reloaded item is ticked, index 0 included.
                For m = 0 To chkListPorts.Items.Count - 1
                    chkListPorts.SetItemChecked(m, True)
                Next m
            End If
        ElseIf ((e.NewValue = CheckState.Unchecked) And chkListPorts.GetItemChecked(0)) Then
            ' Unticking any other port while "Select All" is ticked also clears "Select All",
            ' without reloading the list, with CalledFromEvent raised for the duration.
            CalledFromEvent = True
            chkListPorts.SetItemChecked(0, False)
            CalledFromEvent = False
        End If

        ' Reattached so the next user click is handled.
        AddHandler chkListPorts.ItemCheck, AddressOf CheckListItemCheck
    End Sub
    Private Sub LoadSelectedItems()
        Dim m As Integer
        'by default selecting ports from list box, but in the case that a prefered port is not available,
        'would like to mark "Selected All"

        ' Ports
        Prefs.Ports.Clear()
        ' CheckedItems follows index order, so a ticked "Select All" at index 0 comes first and
        ' the loop stops after it, leaving it as the only port entry.
        For m = 0 To chkListPorts.CheckedItems.Count - 1
            ' Lower-casing the text catches any casing of "Select All".
            If (chkListPorts.CheckedItems(m).ToString().ToLower() = "select all") Then
                Prefs.Ports.Add(chkListPorts.CheckedItems(m))
                Exit For
            Else
                Prefs.Ports.Add(chkListPorts.CheckedItems(m))
            End If
        Next m

        ' Bauds
        Prefs.Bauds.Clear()
        ' Rates are added in ascending order, one per set flag.
        If Baud4800 Then
            Prefs.Bauds.Add(4800)
        End If
        If Baud9600 Then
            Prefs.Bauds.Add(9600)
        End If
        If Baud115200 Then
            Prefs.Bauds.Add(115200)
        End If

    End Sub

    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        ' Ticking the select-all box ticks each rate. Their handlers only set flags to True on a
        ' tick, so they stay attached.
        If chkSelect.Checked Then
            chk4800.Checked = True
            Baud4800 = True
            chk9600.Checked = True
            Baud9600 = True
            chk115200.Checked = True
            Baud115200 = True
        Else
            ' Detached because each per-rate handler, on untick, would clear chkSelect again; the
            ' flags are set directly instead.
            RemoveHandler chk4800.CheckedChanged, AddressOf chk4800_CheckedChanged
            RemoveHandler chk9600.CheckedChanged, AddressOf chk9600_CheckedChanged
            RemoveHandler chk115200.CheckedChanged, AddressOf chk115200_CheckedChanged
            chk4800.Checked = False
            Baud4800 = False
            chk9600.Checked = False
            Baud9600 = False
            chk115200.Checked = False
            Baud115200 = False
            AddHandler chk4800.CheckedChanged, AddressOf chk4800_CheckedChanged
            AddHandler chk9600.CheckedChanged, AddressOf chk9600_CheckedChanged
            AddHandler chk115200.CheckedChanged, AddressOf chk115200_CheckedChanged
        End If
    End Sub

    Private Sub chk4800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4800.CheckedChanged
        If chk4800.Checked Then
            Baud4800 = True
        End If
        ' Unticking a rate also clears the rate select-all box, with chkSelect_CheckedChanged
        ' detached so the other two rates stay ticked. Ticking a rate never re-ticks chkSelect,
        ' even when all three end up ticked.
        If Not chk4800.Checked Then
            RemoveHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged
            Baud4800 = False
            chkSelect.Checked = False
            AddHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged
        End If
    End Sub

    Private Sub chk9600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk9600.CheckedChanged
        If chk9600.Checked Then
            Baud9600 = True
        End If
        If Not chk9600.Checked Then
            RemoveHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged
            Baud9600 = False
            chkSelect.Checked = False
            AddHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged
        End If
    End Sub

    Private Sub chk115200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk115200.CheckedChanged
        If chk115200.Checked Then
            Baud115200 = True
        End If
        If Not chk115200.Checked Then
            RemoveHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged
            Baud115200 = False
            chkSelect.Checked = False
            AddHandler chkSelect.CheckedChanged, AddressOf chkSelect_CheckedChanged
        End If
    End Sub

    ' Port Prefereces shall be named "PortAndBaudPrefs.txt" and stored in My "Documents" folder.
    Private Sub SavePortPrefs()
        ' bOK stays False unless SerializeMe returns True; sError5 keeps the message of any
        ' exception it throws.
        Dim bOK As Boolean = False
        Dim result As System.Windows.MessageBoxResult = System.Windows.MessageBoxResult.Yes
        Dim bOK5 As Boolean = False
        Dim sError5 As String = ""
        Dim sFile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "PortAndBaudPrefs.txt"

        ' Update the Prefs.Bauds list to mirror the Bauds* values
        Prefs.Bauds.Clear()
        ' Bauds are rebuilt from the flags here too, so the all-rates fallback set by OK is what
        ' gets written.
        If (Baud4800 = True) Then
            Prefs.Bauds.Add(4800)
        End If
        If (Baud9600 = True) Then
            Prefs.Bauds.Add(9600)
        End If
        If (Baud115200 = True) Then
            Prefs.Bauds.Add(115200)
        End If

        Dim sBAK As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "PortAndBaudPrefs.txt.bak"

        ' Only one backup is kept. The old .bak is deleted and the current file moved into its
        ' place before writing, so if saving fails the previous settings exist only in the .bak
        ' file.
        If IO.File.Exists(sBAK) Then
            ' delete the old backup
            IO.File.Delete(sBAK)
        End If

        If IO.File.Exists(sFile) Then
            ' move the old preference file to a backup
            IO.File.Move(sFile, sBAK)
        End If

        ' Exceptions from SerializeMe are caught so the user gets a message box instead of an
        ' unhandled error.
        Try
            ' save PortPref.Ports and PortPref.Bauds to file
            bOK = Prefs.SerializeMe(sFile)

        Catch exc As Exception
            bOK = False
            sError5 = exc.Message
        End Try

        If (bOK = False) Then
            ' An empty message means SerializeMe returned False without throwing, so the generic
            ' text is shown; otherwise the exception text is included.
            If (sError5 = String.Empty) Then
                System.Windows.MessageBox.Show("There was an issue saving port preferences to file" & vbLf & vbCr & _
                                "'" & sFile & "'." & vbLf & vbCr & vbLf & vbCr & _
                                "Settings were not saved.", _
                                "Port and Baud Preference File Error", _
                                System.Windows.MessageBoxButton.OK)
            Else
                System.Windows.MessageBox.Show("There was an error saving port preferences to file" & vbLf & vbCr & _
                                "'" & sFile & "'." & vbLf & vbCr & vbLf & vbCr & _
                                "Error: " & sError5 & vbLf & vbCr & vbLf & vbCr & _
                                "Settings were not saved.", _
                                "Port and Baud Preference File Error", _
                                System.Windows.MessageBoxButton.OK)
            End If
        End If

    End Sub

    'lacking the ability to obtain names of ports, hard code all the COM ports
    'This is not called if Detection is enabled and successful, 
    'and will otherwise be called if "Select All" is unchecked in chkListPorts
    Private Function Get_list_of_ComPorts() As List(Of String)
        ' Index 0 is "Select All", which the checklist handlers rely on.
        Dim stringList As New List(Of String)
        stringList.Add("Select All")
        Dim m As Integer
        Dim sPort As String
        ' Adds the 99 fixed names COM1 to COM99, whether or not those ports exist.
        For m = 1 To 99
            sPort = "COM" & m.ToString()
            stringList.Add(sPort)
        Next m

        ' return value
        Return stringList
    End Function


    ' look at WMI and WMI aliases to determine com port names
    ' update port list with friendly names and the com port string
    Private Function DetectComPorts() As List(Of String)
        Dim objItem As Management.ManagementObject
        Dim objCollection As Management.ManagementObjectCollection
        Dim objSearch As Management.ManagementObjectSearcher

        Dim strPortName As String
        Dim strPortDesc As String
        Dim ListOfPorts As New List(Of String)
        ' With this constant True, the port name such as COM3 is added once, rather than the
        ' caption.
        Const bStatic_and_dynamic_lists_are_tied As Boolean = True


        ' ListOfPorts always starts with "Select All", so after one detection reaches the end the
        ' cache is non-empty and WMI is not queried again unless the field is reset.
        If Not IsNothing(detected_port_strings) AndAlso detected_port_strings.Count > 0 Then
            Return detected_port_strings
        End If

        ListOfPorts.Add("Select All")


        Try

            Dim strPortPartial As String = ""
            'get default device first
            objSearch = New Management.ManagementObjectSearcher("SELECT * From Win32_SerialPort")
            ' First pass reads Win32_SerialPort, taking DeviceID as the port name and Caption for
            ' the filter.
            For Each objItem In objSearch.Get()
                strPortName = CType(objItem("DeviceID"), String)
                strPortDesc = CType(objItem("Caption"), String)
                ' skip ports whose name or caption shows a RIM, modem or Bluetooth port
                If Not ((InStr(strPortName.ToUpper, "RIM", CompareMethod.Text) > 0) Or _
                    (InStr(strPortDesc.ToUpper, "RIM", CompareMethod.Text) > 0) Or _
                    (InStr(strPortDesc.ToUpper, "MODEM", CompareMethod.Text) > 0) Or _
                    (InStr(strPortDesc.ToUpper, "BT PORT", CompareMethod.Text) > 0) Or _
                    (InStr(strPortDesc, "Bluetooth", CompareMethod.Text) > 0) Or _
                    (InStr(strPortDesc, " BT", CompareMethod.Text) > 0)) Then
                    If bStatic_and_dynamic_lists_are_tied Then
                        ' Contains compares with case, and it keeps a port reported by both
                        ' queries from being listed twice.
                        If Not ListOfPorts.Contains(strPortName) Then
                            ListOfPorts.Add(strPortName)
                        End If
                    Else
                        ListOfPorts.Add(strPortDesc)
                    End If
                End If
            Next objItem

            ' ok now check friendly names for ports
            objSearch = New Management.ManagementObjectSearcher("SELECT * From Win32_PnPEntity")
            ' Second pass looks at every Plug and Play device whose caption contains "(COM",
            ' picking up ports that Win32_SerialPort does not report.
            For Each objItem In objSearch.Get()
                strPortDesc = CType(objItem("Caption"), String)
                If (InStr(strPortDesc, "(COM", CompareMethod.Text) > 0) Then
                    ' The name is cut from after "(" to just before the last character. For "USB
                    ' Serial Port (COM5)", length 22 and "(COM" at 16, the cut starts at 17 and
                    ' takes 22 - 16 - 2 = 4 characters, giving "COM5".
                    strPortName = strPortDesc.Substring(strPortDesc.IndexOf("(COM") + 1, strPortDesc.Length - strPortDesc.IndexOf("(COM") - 2)

                    If Not ((InStr(strPortName.ToUpper, "RIM", CompareMethod.Text) > 0) Or _
                        (InStr(strPortDesc.ToUpper, "RIM", CompareMethod.Text) > 0) Or _
                        (InStr(strPortDesc.ToUpper, "MODEM", CompareMethod.Text) > 0) Or _
                        (InStr(strPortDesc.ToUpper, "BT PORT", CompareMethod.Text) > 0) Or _
                        (InStr(strPortDesc, "Bluetooth", CompareMethod.Text) > 0) Or _
                        (InStr(strPortDesc, " BT", CompareMethod.Text) > 0)) Then
                        'choose the list to add to. 
                        If bStatic_and_dynamic_lists_are_tied Then
                            If Not ListOfPorts.Contains(strPortName) Then
                                ListOfPorts.Add(strPortName)
                            End If
                        Else
                            ListOfPorts.Add(strPortDesc)
                        End If

                    End If

                End If
            Next objItem

        Catch exc As Exception
            ' Errors are shown only in debug mode; ports gathered before the failure are still
            ' cached and returned.
            If bDebugMode Then
                MsgBox(exc.Message)
            End If
        End Try

        detected_port_strings = ListOfPorts
        Return ListOfPorts

    End Function

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' Only the main file is deleted; the .bak from the last save stays in place.
        Dim sFile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "PortAndBaudPrefs.txt"
        ' Any error from deleting the file or reloading the list is ignored.
        Try
            If IO.File.Exists(sFile) Then
                ' check for prefrences file and remove it 
                IO.File.Delete(sFile)
            End If

            'with the file removed, reload the port list
            LoadPorts()

        Catch exc As Exception
        End Try
    End Sub
End Class
