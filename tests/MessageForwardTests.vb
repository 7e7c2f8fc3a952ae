Imports System.IO
Imports System.Threading

' Runs the Message Forward form as the program does, on a simulated device. <Personal> is HOME under
' Mono, which the test command points at a temporary folder.
Public Class MessageForwardTests

    ''' <summary>
    ''' This is the root of the Sim and Log folders that these tests use. Each sub-folder of Sim
    ''' shows up as a device in cboDevices, and the logs are read from Log.
    ''' </summary>
    Private ReadOnly Personal As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

    ''' <summary>
    ''' Searches the form's whole control tree, not just its direct children, and casts the first
    ''' match. An unknown name throws, because the result array is empty.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal Form As Form, ByVal Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    ' Pumps the form's messages until Done is true or five seconds pass.
    Private Function WaitFor(ByVal Done As Func(Of Boolean)) As Boolean
        ' The test runs on the form's own thread, so Application.DoEvents is what lets the form's
        ' timers and handlers run between checks. Without it, Done could never turn true.
        Dim Clock As Stopwatch = Stopwatch.StartNew()
        Do Until Done()
            If Clock.ElapsedMilliseconds > 5000 Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    Private Function ReadLog(ByVal Serial As String) As String
        ' Log files are named after the device, then a space and a bracketed part. Only the first
        ' match is read.
        Dim Logs() As String = Directory.GetFiles(Path.Combine(Personal, "Zenrilin", "Log"), Serial & " (*.log")
        If Logs.Length = 0 Then Return ""
        ' FileShare.ReadWrite lets the log be read while the program still holds it open for
        ' writing.
        Using Reader As New StreamReader(New FileStream(Logs(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return Reader.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub Go_ForwardsSourceWordsToTheDestination()
        ' SIMP3 is a second device that must stay unused, and its log is checked to be empty at
        ' the end.
        Dim Other As String = Path.Combine(Personal, "Zenrilin", "Sim", "SIMP3")
        Dim Folder As String = Path.Combine(Personal, "Zenrilin", "Sim", "SIMP4")
        Directory.CreateDirectory(Other)
        Directory.CreateDirectory(Folder)
        ' The file is named for the RT 3 and sub-address 2 selected below. With a source length of
        ' 4, the words 0011 0022 0033 0044 are taken across the line break, and 0055 is left out
        ' of both log lines.
        File.WriteAllText(Path.Combine(Folder, "RT3SA2.txt"), "0011 0022" & vbLf & "0033 0044 0055")

        Dim frm As New PelleRen.Main()
        frm.Show()
        Try
            Dim Devices As ComboBox = Find(Of ComboBox)(frm, "cboDevices")
            Devices.SelectedIndex = Devices.FindStringExact("SIMP4")
            Find(Of ComboBox)(frm, "cboSourceBus").SelectedItem = "A"
            Find(Of ComboBox)(frm, "cboSourceRT").SelectedItem = "3"
            Find(Of ComboBox)(frm, "cboSourceSA").SelectedItem = "2"
            Find(Of ComboBox)(frm, "cboSourceLength").SelectedItem = "4"
            Find(Of ComboBox)(frm, "cboDestinationBus").SelectedItem = "B"
            Find(Of ComboBox)(frm, "cboDestinationRT").SelectedItem = "5"
            Find(Of ComboBox)(frm, "cboDestinationSA").SelectedItem = "6"
            Find(Of TextBox)(frm, "txtMinorCyclePeriod").Text = "10"
            Find(Of TextBox)(frm, "txtPollingPeriod").Text = "50"
            Find(Of CheckBox)(frm, "chkZENRILINLoggingEnabled").Checked = True

            Find(Of Button)(frm, "btnStopGo").PerformClick()

            Assert.True(WaitFor(Function() ReadLog("SIMP4").Contains(" B RT5 SA6 Rx 0011 0022 0033 0044")))
            Assert.Contains(" A RT3 SA2 Tx 0011 0022 0033 0044", ReadLog("SIMP4"))
            Assert.True(CLng(Find(Of Label)(frm, "lblCount").Text) > 0)

            ' The new words must reach the destination while the run goes on, so the file is read
            ' again on later polls, not just once at the start.
            File.WriteAllText(Path.Combine(Folder, "RT3SA2.txt"), "00AA 00BB 00CC 00DD")
            Assert.True(WaitFor(Function() ReadLog("SIMP4").Contains(" B RT5 SA6 Rx 00AA 00BB 00CC 00DD")))

            Find(Of Button)(frm, "btnStopGo").PerformClick()
            Assert.Equal("Go", Find(Of Button)(frm, "btnStopGo").Text)
            Assert.Equal("", ReadLog("SIMP3"))
        Finally
            frm.Close()
            Directory.Delete(Folder, True)
            Directory.Delete(Other, True)
        End Try
    End Sub

    ' Raises a control's protected On<Event> as Windows Forms does for a key press or a focus change.
    Private Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        ' The On<Event> methods are protected members of Control, so they are found by reflection
        ' with the NonPublic and Instance flags. Handlers see the same Args object, which the test
        ' then reads for Handled or Cancel.
        GetType(Control).GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, New Object() {Args})
    End Sub

    <Fact>
    Public Sub OptionBoxes_TakeDigitsInRangeOnly()
        Dim frm As New PelleRen.Main()
        frm.Show()
        ' A failed validation shows a message box that would otherwise block the test. The closer
        ' answers each box, and its Closed count tells how many appeared.
        Dim Closer As New MessageBoxCloser(frm)
        Try
            Dim Letter As New KeyPressEventArgs("a"c)
            Dim Digit As New KeyPressEventArgs("7"c)
            Raise(Find(Of TextBox)(frm, "txtIMG"), "OnKeyPress", Letter)
            Raise(Find(Of TextBox)(frm, "txtIMG"), "OnKeyPress", Digit)
            Assert.True(Letter.Handled)
            Assert.False(Digit.Handled)

            Dim Polling As TextBox = Find(Of TextBox)(frm, "txtPollingPeriod")
            Dim OutOfRange As New System.ComponentModel.CancelEventArgs()
            Polling.Text = "1001"
            ' 1001 is above the polling period's range, so validation is cancelled and one message
            ' box has been answered.
            Raise(Polling, "OnValidating", OutOfRange)
            Assert.True(OutOfRange.Cancel)
            Assert.Equal(1, Closer.Closed)

            Dim Empty As New System.ComponentModel.CancelEventArgs()
            Dim Gap As TextBox = Find(Of TextBox)(frm, "txtIMG")
            Gap.Text = ""
            ' An emptied box is not an error: validation passes, and the box is filled again with
            ' 25.
            Raise(Gap, "OnValidating", Empty)
            Assert.False(Empty.Cancel)
            Assert.Equal("25", Gap.Text)

            ' Pasted text that is no number is refused like a value out of range.
            Dim NotANumber As New System.ComponentModel.CancelEventArgs()
            Polling.Text = "-"
            Raise(Polling, "OnValidating", NotANumber)
            Assert.True(NotANumber.Cancel)
            Assert.Equal(2, Closer.Closed)
            Polling.Text = "100"
        Finally
            Closer.Stop()
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Exit_SavesTheSettings_StartBringsThemBack()
        Dim Folder As String = Path.Combine(Personal, "Zenrilin", "Sim", "SIMP1")
        Directory.CreateDirectory(Folder)
        Dim First As New PelleRen.Main()
        First.Show()
        Find(Of TextBox)(First, "txtIMG").Text = "30"
        Find(Of ComboBox)(First, "cboSourceRT").SelectedItem = "7"
        Find(Of CheckBox)(First, "chkDiagnosticLoggingEnabled").Checked = True
        ' Exit saves the option values and selections and closes the first form. The second form
        ' must show them when it starts.
        Find(Of Button)(First, "btnExit").PerformClick()

        Dim Second As New PelleRen.Main()
        Second.Show()
        Try
            Assert.Equal("30", Find(Of TextBox)(Second, "txtIMG").Text)
            Assert.Equal("7", Find(Of ComboBox)(Second, "cboSourceRT").SelectedItem)
            Assert.True(Find(Of CheckBox)(Second, "chkDiagnosticLoggingEnabled").Checked)
            Assert.Equal("SIMP1", Find(Of ComboBox)(Second, "cboDevices").Text)
            Assert.True(Find(Of Button)(Second, "btnStopGo").Enabled)
            Assert.Matches("^Ver: \d+\.\d+a$", Find(Of Label)(Second, "lblVer").Text)
        Finally
            Second.Close()
            Directory.Delete(Folder, True)
        End Try

        ' Diagnostic logging was switched on in the first form, so a diagnostic log exists, and
        ' the last one found must record the save and the end of logging.
        Dim Logs() As String = Directory.GetFiles(Path.Combine(Personal, "Zenrilin", "Log"), "Diagnostic (*).log")
        Assert.Matches("Diagnostic \(\d{14}\)\.log$", Logs(0))
        Dim Text As String = File.ReadAllText(Logs(Logs.Length - 1))
        Assert.Contains("Registry Settings Saved", Text)
        Assert.Contains("Log Stopped", Text)
    End Sub

    <Fact>
    Public Sub Start_WithoutDevices_DisablesGo()
        Dim frm As New PelleRen.Main()
        frm.Show()
        Try
            ' No device folder may be present here. The tests that make one delete it in their
            ' Finally blocks, and the tests run one at a time.
            Assert.Equal(0, Find(Of ComboBox)(frm, "cboDevices").Items.Count)
            Assert.False(Find(Of Button)(frm, "btnStopGo").Enabled)
            Assert.False(Find(Of TabPage)(frm, "tabConfiguration").Enabled)
            Assert.False(Find(Of TabPage)(frm, "tabOptions").Enabled)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DeviceWithoutTicks_StopsTheTest()
        Dim Folder As String = Path.Combine(Personal, "Zenrilin", "Sim", "SIMP5")
        Directory.CreateDirectory(Folder)
        ' One source word is enough, because this test is about the timing check, not the data.
        File.WriteAllText(Path.Combine(Folder, "RT1SA1.txt"), "0001")
        Dim frm As New PelleRen.Main()
        frm.Show()
        Dim Closer As MessageBoxCloser = Nothing
        Try
            Find(Of ComboBox)(frm, "cboSourceRT").SelectedItem = "1"
            Find(Of ComboBox)(frm, "cboSourceSA").SelectedItem = "1"
            Find(Of TextBox)(frm, "txtPollingPeriod").Text = "50"
            Find(Of Button)(frm, "btnStopGo").PerformClick()
            Assert.True(WaitFor(Function() Find(Of Label)(frm, "lblCount").Text <> "0"))

            ' The program misses its polls for over two seconds, so the tick count jumps.
            Thread.Sleep(2100)
            ' The closer is made only after the pause. Its timer answers the message box that the
            ' form shows once WaitFor pumps messages again.
            Closer = New MessageBoxCloser(frm)
            Assert.True(WaitFor(Function() Closer.Closed > 0))
            ' Answering that box leaves the run stopped, with the button back at Go.
            Assert.Equal("Go", Find(Of Button)(frm, "btnStopGo").Text)
        Finally
            If Not Closer Is Nothing Then Closer.Stop()
            frm.Close()
            Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
