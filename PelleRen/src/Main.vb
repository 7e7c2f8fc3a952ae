''' <summary>
''' Copies data words from one remote terminal's 1553 transmit message into a bus controller message
''' sent to another terminal's receive subaddress. Go builds two matching bus controller sets and
''' starts the hardware. A timer then calls ForwardMessage, which checks the device tick count,
''' refreshes the hardware and, when the source data changes, fills the inactive set and makes it
''' active. Selecting a device opens it into _Device, which Go and ForwardMessage both read.
''' Settings persist between runs, and diagnostic lines go to a timestamped file only while the
''' diagnostic checkbox is checked.
''' </summary>
Public Class Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim _HW As New Zenrilin_Hardware.HW
    Dim _Channel As Zenrilin_Hardware.M1553.Channel
    Dim _SourceMessage As Zenrilin_Hardware.M1553.TxMessage
    Dim _DestinationMessage As Zenrilin_Hardware.M1553.RxMessage
    Dim _Device As Zenrilin_Hardware.DEVICE.Device
    ''' <summary>
    ''' Index of the running bus controller set, always 0 or 1, because CreateBusControllerSets
    ''' builds exactly two sets and ForwardMessage toggles between them.
    ''' </summary>
    Dim _ActiveSet As Integer
    ''' <summary>
    ''' Source message count seen at the previous poll. It is reset to 0 on each Go, so any
    ''' different count starts a data comparison.
    ''' </summary>
    Dim _LastMsgCount As Long
    ''' <summary>
    ''' Device tick count from the previous poll. CreateBusControllerSets sets it to -1, meaning no
    ''' count is stored yet for this test.
    ''' </summary>
    Dim _TimeTicks As Long
    ''' <summary>
    ''' The file stream and its writer are created only when diagnostic logging is checked, and are
    ''' closed when it is unchecked.
    ''' </summary>
    Dim _fsDiagnosticLog As System.IO.FileStream
    Dim _twDiagnosticLog As System.IO.StreamWriter

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'make sure log directory exist
        Dim di As New System.IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Zenrilin\Log")

        ' The directory must exist before LoadSettings runs, because restoring a checked
        ' diagnostic checkbox immediately creates a file inside it.
        If Not di.Exists Then
            MkDir(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Zenrilin\Log")
        End If

        LoadSettings()
        ' Refreshing selects item 0 when any device is found, which opens that device into _Device
        ' through cboDevices_SelectedIndexChanged.
        btnRefresh.PerformClick()

        ' Reuses the first existing channel, or adds one when the collection is empty.
        If _HW.M1553_Channels.Count = 0 Then
            _Channel = _HW.M1553_Channels.Add("Channel 1", False)
        Else
            _Channel = _HW.M1553_Channels(0)
        End If


        _Channel.AllowBusControl = True
        _Channel.BusController.Enabled = True

        'display version number
        Dim version As String = Application.ProductVersion
        Dim SplitVersion() As String = version.Split("."c)

        lblVer.Text = "Ver: " & SplitVersion(0) & "." & SplitVersion(1) & _Patch

    End Sub

    Private Sub LoadSettings()

        ' Combo boxes restore stored indexes, not values. The Length default of 31 is an index
        ' into cboSourceLength.
        cboSourceBus.SelectedIndex = CInt(GetSetting(Application.ProductName, "Source", "Bus", 0))
        cboSourceRT.SelectedIndex = CInt(GetSetting(Application.ProductName, "Source", "RT", 0))
        cboSourceSA.SelectedIndex = CInt(GetSetting(Application.ProductName, "Source", "SA", 0))
        cboSourceLength.SelectedIndex = CInt(GetSetting(Application.ProductName, "Source", "Length", 31))
        cboDestinationBus.SelectedIndex = CInt(GetSetting(Application.ProductName, "Destination", "Bus", 0))
        cboDestinationRT.SelectedIndex = CInt(GetSetting(Application.ProductName, "Destination", "RT", 0))
        cboDestinationSA.SelectedIndex = CInt(GetSetting(Application.ProductName, "Destination", "SA", 0))
        txtIMG.Text = GetSetting(Application.ProductName, "Options", "IMG", 25)
        txtMinorCyclePeriod.Text = GetSetting(Application.ProductName, "Options", "Minor Cycle Period", 50)
        txtPollingPeriod.Text = GetSetting(Application.ProductName, "Options", "Polling Period", 100)
        ' SaveSettings stores CInt(True) as -1, and CBool turns that back into True. The default 0
        ' gives False.
        chkDiagnosticLoggingEnabled.Checked = CBool(GetSetting(Application.ProductName, "Options", "Diagnostic Logging", 0))
        chkZENRILINLoggingEnabled.Checked = CBool(GetSetting(Application.ProductName, "Options", "ZENRILIN Logging", 0))

        DiagnosticLog("Registry Settings Loaded")

    End Sub

    Private Sub SaveSettings()

        ' Selected indexes are stored, so changing the order of any combo box's items changes what
        ' a saved setting restores.
        SaveSetting(Application.ProductName, "Source", "Bus", cboSourceBus.SelectedIndex)
        SaveSetting(Application.ProductName, "Source", "RT", cboSourceRT.SelectedIndex)
        SaveSetting(Application.ProductName, "Source", "SA", cboSourceSA.SelectedIndex)
        SaveSetting(Application.ProductName, "Source", "Length", cboSourceLength.SelectedIndex)
        SaveSetting(Application.ProductName, "Destination", "Bus", cboDestinationBus.SelectedIndex)
        SaveSetting(Application.ProductName, "Destination", "RT", cboDestinationRT.SelectedIndex)
        SaveSetting(Application.ProductName, "Destination", "SA", cboDestinationSA.SelectedIndex)
        SaveSetting(Application.ProductName, "Options", "IMG", txtIMG.Text)
        SaveSetting(Application.ProductName, "Options", "Minor Cycle Period", txtMinorCyclePeriod.Text)
        SaveSetting(Application.ProductName, "Options", "Polling Period", txtPollingPeriod.Text)
        SaveSetting(Application.ProductName, "Options", "Diagnostic Logging", CInt(chkDiagnosticLoggingEnabled.Checked))
        SaveSetting(Application.ProductName, "Options", "ZENRILIN Logging", CInt(chkZENRILINLoggingEnabled.Checked))

        DiagnosticLog("Registry Settings Saved")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        Dim Serials As String = ""

        cboDevices.Items.Clear()
        _HW.Devices.Refresh("")

        For Each Device As Zenrilin_Hardware.DEVICE.Device In _HW.Devices
            ' Skips the placeholder "NODEVICE" entry and any device without a 1553 channel.
            If Device.Serial <> "NODEVICE" And Device.M1553ChannelCount > 0 Then
                cboDevices.Items.Add(Device)
                Serials = Serials & Device.Serial & " "
            End If
        Next

        If cboDevices.Items.Count > 0 Then
            tabConfiguration.Enabled = True
            tabOptions.Enabled = True
            btnStopGo.Enabled = True
            cboDevices.SelectedIndex = 0
        Else
            tabConfiguration.Enabled = False
            tabOptions.Enabled = False
            btnStopGo.Enabled = False
        End If

        ' The reported count is the whole device collection less one, not the number of entries
        ' added to the list.
        DiagnosticLog("Device List Refreshed, " & CStr(_HW.Devices.Count - 1) & " found (" & Trim(Serials) & ")")

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub btnStopGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopGo.Click

        ' The button's caption serves as the run state: "Go" means idle and "Stop" means running.
        If btnStopGo.Text = "Go" Then

            DiagnosticLog("Go: " & Now.ToString)

            btnStopGo.Text = "Stop"
            tabConfiguration.Enabled = False
            tabOptions.Enabled = False
            lblCount.Text = "0"

            CreateBusControllerSets()

            ' The polling period is in milliseconds and has been validated to lie between 50 and
            ' 1000.
            timTimer.Interval = CInt(txtPollingPeriod.Text)
            timTimer.Start()

            'switch out hardware logging (mostly for devices) to the same as user requested ZENRILIN logging
            _HW.LoggingEnabled = chkZENRILINLoggingEnabled.Checked
            'set fresh threshold to 4 seconds
            _HW.SetFreshThreshold(4000)

            'get the hardware going
            _HW.StartTest()

            'attempt to forward message
            ForwardMessage()

        Else

            DiagnosticLog("Stop: " & Now.ToString)

            ' The stop branch is also reached by PerformClick from ForwardMessage and from closing
            ' the form.
            btnStopGo.Text = "Go"
            tabConfiguration.Enabled = True
            tabOptions.Enabled = True
            lblCount.Text = ""

            timTimer.Stop()
            _HW.StopTest(False)

        End If

    End Sub


    Private Sub CreateBusControllerSets()

        Dim NewSet As Zenrilin_Hardware.M1553.BusController.[Set]
        Dim SetTxItem As Zenrilin_Hardware.M1553.BusController.TransmitItem

        ' SelectedItem gives the word count itself, not its index. It is used both as the transmit
        ' length and as the number of words compared.
        Dim Length As Integer = cboSourceLength.SelectedItem

        ' Refresh is turned off for the whole channel, then turned back on for the two messages
        ' this form reads.
        _Channel.SetRefreshable(False)

        _SourceMessage = _Channel.RTs(CInt(cboSourceRT.SelectedItem)).TxMessages(CInt(cboSourceSA.SelectedItem))
        _SourceMessage.Refreshable = True

        _DestinationMessage = _Channel.RTs(CInt(cboDestinationRT.SelectedItem)).RxMessages(CInt(cboDestinationSA.SelectedItem))
        _DestinationMessage.Refreshable = True

        _LastMsgCount = 0
        ' Marks the tick count as unset, so the first ForwardMessage call only records it.
        _TimeTicks = -1

        If chkZENRILINLoggingEnabled.Checked Then
            ' Needs _Device, which is set only after a device has been selected.
            _HW.LogFileName = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Zenrilin\Log\" & _Device.Serial & " (" & Format(Now(), "yyyyMMddHHmmss") & ").log"
            _Channel.SetLogging(True)
        Else
            _HW.LogFileName = ""
            _Channel.SetLogging(False)
        End If


        With _Channel.BusController

            .Sets.Clear()

            ' Two identical sets let ForwardMessage write new data into the idle set and then
            ' switch to it, instead of editing the set that is running.
            For n As Integer = 1 To 2

                NewSet = .Sets.Add("Set " & n, 1)

                NewSet.IntermessageGap = CInt(txtIMG.Text)
                NewSet.MinorCyclePeriod = CInt(txtMinorCyclePeriod.Text)

                ' This item has a source message and no destination, so it pulls data from the
                ' source terminal.
                SetTxItem = NewSet.TransmitItems.Add(_SourceMessage, Nothing, Zenrilin_Hardware.PARITY.ODD, Length)

                If cboSourceBus.Text = "Both" Then
                    NewSet.MinorCycles(0).SequenceItems.Add(SetTxItem, Zenrilin_Hardware.M1553.BUS_HALF.A)
                    NewSet.MinorCycles(0).SequenceItems.Add(SetTxItem, Zenrilin_Hardware.M1553.BUS_HALF.B)
                Else
                    ' Passes the combo box index directly as the bus half, so the order of its
                    ' items must match the BUS_HALF values.
                    NewSet.MinorCycles(0).SequenceItems.Add(SetTxItem, cboSourceBus.SelectedIndex)
                End If

                ' This item has only a destination message, so it sends the set's data words to
                ' the destination terminal.
                SetTxItem = NewSet.TransmitItems.Add(Nothing, _DestinationMessage, Zenrilin_Hardware.PARITY.ODD, Length)

                If cboDestinationBus.Text = "Both" Then
                    NewSet.MinorCycles(0).SequenceItems.Add(SetTxItem, Zenrilin_Hardware.M1553.BUS_HALF.A)
                    NewSet.MinorCycles(0).SequenceItems.Add(SetTxItem, Zenrilin_Hardware.M1553.BUS_HALF.B)
                Else
                    NewSet.MinorCycles(0).SequenceItems.Add(SetTxItem, cboDestinationBus.SelectedIndex)
                End If

            Next

            _ActiveSet = 0
            ' Set 0 always starts active, matching _ActiveSet.
            .Sets(_ActiveSet).MakeActive()

        End With

        DiagnosticLog("Create Bus Controller Sets")
        DiagnosticLog(" Source: RT" & CStr(CInt(cboSourceRT.SelectedItem)) & " SA" & CStr(CInt(cboSourceSA.SelectedItem)) & " WC" & CStr(Length))
        DiagnosticLog(" Destination: RT" & CStr(CInt(cboDestinationRT.SelectedItem)) & " SA" & CStr(CInt(cboDestinationSA.SelectedItem)))
        DiagnosticLog(" Options: IMG" & CStr(CInt(txtIMG.Text)) & " MCP" & CStr(CInt(txtMinorCyclePeriod.Text)) & " PP" & CStr(CInt(txtPollingPeriod.Text)))

    End Sub

    Private Sub timTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTimer.Tick
        ForwardMessage()
    End Sub

    Private Sub ForwardMessage()

        Dim Messages_Changed As Boolean = False
        Dim TxItem As Zenrilin_Hardware.M1553.BusController.TransmitItem

        Dim Length As Integer = cboSourceLength.SelectedItem

        Dim Timeticks As Long = _Device.TimeTickCount

        ' A tick count more than 2000 above the last stored one stops the test and returns before
        ' any refresh, so no data is forwarded on that poll. The first poll of a test only stores
        ' the count.
        If _TimeTicks <> -1 And (Timeticks - _TimeTicks) > 2000 Then

            DiagnosticLog("The Device (" & _Device.Serial & ") has stopped producing timeticks at " & CStr(_TimeTicks) & "(" & CStr(Timeticks) & "). The Test will now stop.")
            ' The button currently reads "Stop", so this click runs the stop branch, which halts
            ' the timer and the hardware before the message box appears.
            btnStopGo.PerformClick()
            MsgBox("The device has stopped responding. Please reset and start again.")
            Exit Sub

        Else

            _TimeTicks = Timeticks

        End If

        ' Refreshes the hardware so the source message's count and data words reflect the latest
        ' bus traffic.
        _HW.Refresh()

        ' The data words of the transmit item at index 1 in the active set are what get compared
        ' and overwritten below.
        TxItem = _Channel.BusController.Sets(_ActiveSet).TransmitItems.TransmitItem(1)

        ' Only a new message count triggers a comparison. An unchanged count leaves
        ' Messages_Changed False, and nothing is forwarded.
        If _SourceMessage.MsgCount <> _LastMsgCount Then

            _LastMsgCount = _SourceMessage.MsgCount
            lblCount.Text = CStr(_LastMsgCount)

            ' Stops at the first word that differs. Words at or beyond Length are never compared.
            For i As Integer = 0 To Length - 1
                If _SourceMessage.DataWords(i).Raw <> TxItem.DataWords(i).Raw Then
                    Messages_Changed = True
                    Exit For
                End If
            Next

        End If

        If Messages_Changed = True Then

            ' Toggles between the two sets: 0 becomes 1, and 1 becomes 0.
            _ActiveSet = Math.Abs(_ActiveSet - 1)

            TxItem = _Channel.BusController.Sets(_ActiveSet).TransmitItems.TransmitItem(1)

            For i As Integer = 0 To Length - 1
                TxItem.DataWords(i).Raw = _SourceMessage.DataWords(i).Raw
            Next

            ' The copy finishes before MakeActive, so the newly activated set already carries the
            ' whole new data.
            _Channel.BusController.Sets(_ActiveSet).MakeActive()

            DiagnosticLog("Data Changed: " & CStr(_TimeTicks))

        End If

    End Sub


    ''' <summary>
    ''' Closes every device first, so only the selected device stays open.
    ''' </summary>
    Private Sub cboDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevices.SelectedIndexChanged
        For Each Device As Zenrilin_Hardware.DEVICE.Device In _HW.Devices
            Device.Close(False)
        Next

        _Device = cboDevices.SelectedItem
        _Device.Open()
    End Sub


    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIMG.KeyPress, txtMinorCyclePeriod.KeyPress, txtPollingPeriod.KeyPress
        ' When LimitEntry returns True, setting Handled discards the keystroke.
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
    End Sub

    Private Sub txtMinorCyclePeriod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinorCyclePeriod.Validating
        ' Cancelling keeps focus in the box until the value lies between 5 and 60000. The last
        ' argument matches the LoadSettings default.
        e.Cancel = NotWithinRange(sender, "Minor Cycle Period", 5, 60000, 50)
    End Sub

    Private Sub txtPollingPeriod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPollingPeriod.Validating
        ' Accepts 50 to 1000, the same range the timer interval relies on.
        e.Cancel = NotWithinRange(sender, "Polling Period", 50, 1000, 100)
    End Sub

    Private Sub txtIMG_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIMG.Validating
        ' Accepts 2 to 254 for the gap applied to both sets.
        e.Cancel = NotWithinRange(sender, "Intermessage Gap", 2, 254, 25)
    End Sub

    Private Sub Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stops a running test first, so the timer and hardware are halted before the form closes.
        If btnStopGo.Text = "Stop" Then
            btnStopGo.PerformClick()
        End If

        ' Settings are saved before the diagnostic box is unchecked, so the stored flag keeps the
        ' user's choice while unchecking still closes the log file.
        SaveSettings()
        chkDiagnosticLoggingEnabled.Checked = False

    End Sub

    Private Sub DiagnosticLog(ByVal Text As String)

        ' Writes nothing while the box is unchecked, so calls made before any log is opened are
        ' dropped.
        If chkDiagnosticLoggingEnabled.Checked Then
            _twDiagnosticLog.WriteLine(Text)
        End If

    End Sub

    Private Sub chkDiagnosticLoggingEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDiagnosticLoggingEnabled.CheckedChanged

        If chkDiagnosticLoggingEnabled.Checked Then
            ' Each enable opens a new file named by timestamp. FileMode.Create overwrites an
            ' existing file with the same name.
            _fsDiagnosticLog = New System.IO.FileStream(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Zenrilin\Log\Diagnostic (" & Format(Now(), "yyyyMMddHHmmss") & ").log", IO.FileMode.Create)
            _twDiagnosticLog = New System.IO.StreamWriter(_fsDiagnosticLog)
            DiagnosticLog("Log Started: " & Now.ToString)
        Else
            ' The writer is closed before the stream it wraps.
            _twDiagnosticLog.WriteLine("Log Stopped: " & Now.ToString)
            If Not _twDiagnosticLog Is Nothing Then
                _twDiagnosticLog.Close()
            End If
            If Not _fsDiagnosticLog Is Nothing Then
                _fsDiagnosticLog.Close()
            End If
        End If
    End Sub


End Class
