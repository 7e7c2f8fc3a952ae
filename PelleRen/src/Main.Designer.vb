Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDevices As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboSourceRT As System.Windows.Forms.ComboBox
    Friend WithEvents cboSourceSA As System.Windows.Forms.ComboBox
    Friend WithEvents cboSourceLength As System.Windows.Forms.ComboBox
    Friend WithEvents cboDestinationSA As System.Windows.Forms.ComboBox
    Friend WithEvents grpSource As System.Windows.Forms.GroupBox
    Friend WithEvents cboDestinationRT As System.Windows.Forms.ComboBox
    Friend WithEvents grpDestination As System.Windows.Forms.GroupBox
    Friend WithEvents btnStopGo As System.Windows.Forms.Button
    Friend WithEvents cboSourceBus As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboDestinationBus As System.Windows.Forms.ComboBox
    Friend WithEvents timTimer As System.Windows.Forms.Timer
    Friend WithEvents txtIMG As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabConfiguration As System.Windows.Forms.TabPage
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkZENRILINLoggingEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiagnosticLoggingEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents txtMinorCyclePeriod As System.Windows.Forms.TextBox
    Friend WithEvents txtPollingPeriod As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cboDevices = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpSource = New System.Windows.Forms.GroupBox
        Me.cboSourceSA = New System.Windows.Forms.ComboBox
        Me.cboSourceRT = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboSourceLength = New System.Windows.Forms.ComboBox
        Me.cboSourceBus = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.grpDestination = New System.Windows.Forms.GroupBox
        Me.cboDestinationSA = New System.Windows.Forms.ComboBox
        Me.cboDestinationRT = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboDestinationBus = New System.Windows.Forms.ComboBox
        Me.txtIMG = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnStopGo = New System.Windows.Forms.Button
        Me.timTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabConfiguration = New System.Windows.Forms.TabPage
        Me.tabOptions = New System.Windows.Forms.TabPage
        Me.txtPollingPeriod = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblVer = New System.Windows.Forms.Label
        Me.chkZENRILINLoggingEnabled = New System.Windows.Forms.CheckBox
        Me.txtMinorCyclePeriod = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkDiagnosticLoggingEnabled = New System.Windows.Forms.CheckBox
        Me.lblCount = New System.Windows.Forms.Label
        Me.grpSource.SuspendLayout()
        Me.grpDestination.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabConfiguration.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboDevices
        '
        Me.cboDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevices.Location = New System.Drawing.Point(56, 10)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.Size = New System.Drawing.Size(128, 21)
        Me.cboDevices.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Device:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 56)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "The Message Forward utility monitors MIL-STD 1553 Channel 1 for a particular RT/" & _
        "Sub Address/Message Length combination and on receipt, forwards it to the specif" & _
        "ied destination."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Location = New System.Drawing.Point(192, 10)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 24)
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "Refresh"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExit.Location = New System.Drawing.Point(214, 288)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'grpSource
        '
        Me.grpSource.Controls.Add(Me.cboSourceSA)
        Me.grpSource.Controls.Add(Me.cboSourceRT)
        Me.grpSource.Controls.Add(Me.Label3)
        Me.grpSource.Controls.Add(Me.Label4)
        Me.grpSource.Controls.Add(Me.Label5)
        Me.grpSource.Controls.Add(Me.cboSourceLength)
        Me.grpSource.Controls.Add(Me.cboSourceBus)
        Me.grpSource.Controls.Add(Me.Label8)
        Me.grpSource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSource.Location = New System.Drawing.Point(8, 43)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Size = New System.Drawing.Size(120, 128)
        Me.grpSource.TabIndex = 2
        Me.grpSource.TabStop = False
        Me.grpSource.Text = "Source"
        '
        'cboSourceSA
        '
        Me.cboSourceSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceSA.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboSourceSA.Location = New System.Drawing.Point(56, 72)
        Me.cboSourceSA.Name = "cboSourceSA"
        Me.cboSourceSA.Size = New System.Drawing.Size(40, 21)
        Me.cboSourceSA.TabIndex = 2
        '
        'cboSourceRT
        '
        Me.cboSourceRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceRT.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboSourceRT.Location = New System.Drawing.Point(56, 48)
        Me.cboSourceRT.Name = "cboSourceRT"
        Me.cboSourceRT.Size = New System.Drawing.Size(40, 21)
        Me.cboSourceRT.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "RT:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "SA:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Length:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSourceLength
        '
        Me.cboSourceLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceLength.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
        Me.cboSourceLength.Location = New System.Drawing.Point(56, 96)
        Me.cboSourceLength.Name = "cboSourceLength"
        Me.cboSourceLength.Size = New System.Drawing.Size(40, 21)
        Me.cboSourceLength.TabIndex = 3
        '
        'cboSourceBus
        '
        Me.cboSourceBus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceBus.Items.AddRange(New Object() {"A", "B", "Both"})
        Me.cboSourceBus.Location = New System.Drawing.Point(56, 24)
        Me.cboSourceBus.Name = "cboSourceBus"
        Me.cboSourceBus.Size = New System.Drawing.Size(48, 21)
        Me.cboSourceBus.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Bus:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpDestination
        '
        Me.grpDestination.Controls.Add(Me.cboDestinationSA)
        Me.grpDestination.Controls.Add(Me.cboDestinationRT)
        Me.grpDestination.Controls.Add(Me.Label6)
        Me.grpDestination.Controls.Add(Me.Label7)
        Me.grpDestination.Controls.Add(Me.Label9)
        Me.grpDestination.Controls.Add(Me.cboDestinationBus)
        Me.grpDestination.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDestination.Location = New System.Drawing.Point(144, 43)
        Me.grpDestination.Name = "grpDestination"
        Me.grpDestination.Size = New System.Drawing.Size(120, 128)
        Me.grpDestination.TabIndex = 3
        Me.grpDestination.TabStop = False
        Me.grpDestination.Text = "Destination"
        '
        'cboDestinationSA
        '
        Me.cboDestinationSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationSA.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboDestinationSA.Location = New System.Drawing.Point(56, 72)
        Me.cboDestinationSA.Name = "cboDestinationSA"
        Me.cboDestinationSA.Size = New System.Drawing.Size(40, 21)
        Me.cboDestinationSA.TabIndex = 2
        '
        'cboDestinationRT
        '
        Me.cboDestinationRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationRT.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cboDestinationRT.Location = New System.Drawing.Point(56, 48)
        Me.cboDestinationRT.Name = "cboDestinationRT"
        Me.cboDestinationRT.Size = New System.Drawing.Size(40, 21)
        Me.cboDestinationRT.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "RT:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "SA:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Bus:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDestinationBus
        '
        Me.cboDestinationBus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationBus.Items.AddRange(New Object() {"A", "B", "Both"})
        Me.cboDestinationBus.Location = New System.Drawing.Point(56, 24)
        Me.cboDestinationBus.Name = "cboDestinationBus"
        Me.cboDestinationBus.Size = New System.Drawing.Size(48, 21)
        Me.cboDestinationBus.TabIndex = 0
        '
        'txtIMG
        '
        Me.txtIMG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtIMG.Location = New System.Drawing.Point(128, 16)
        Me.txtIMG.MaxLength = 3
        Me.txtIMG.Name = "txtIMG"
        Me.txtIMG.Size = New System.Drawing.Size(24, 20)
        Me.txtIMG.TabIndex = 0
        Me.txtIMG.Text = "25"
        Me.txtIMG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Inter-Message Gap:"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(152, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "uS"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnStopGo
        '
        Me.btnStopGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStopGo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStopGo.Location = New System.Drawing.Point(8, 288)
        Me.btnStopGo.Name = "btnStopGo"
        Me.btnStopGo.TabIndex = 0
        Me.btnStopGo.Text = "Go"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabConfiguration)
        Me.tabMain.Controls.Add(Me.tabOptions)
        Me.tabMain.Location = New System.Drawing.Point(8, 72)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(280, 208)
        Me.tabMain.TabIndex = 2
        '
        'tabConfiguration
        '
        Me.tabConfiguration.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabConfiguration.Controls.Add(Me.grpDestination)
        Me.tabConfiguration.Controls.Add(Me.grpSource)
        Me.tabConfiguration.Controls.Add(Me.Label1)
        Me.tabConfiguration.Controls.Add(Me.btnRefresh)
        Me.tabConfiguration.Controls.Add(Me.cboDevices)
        Me.tabConfiguration.Location = New System.Drawing.Point(4, 22)
        Me.tabConfiguration.Name = "tabConfiguration"
        Me.tabConfiguration.Size = New System.Drawing.Size(272, 182)
        Me.tabConfiguration.TabIndex = 0
        Me.tabConfiguration.Text = "Configuration"
        '
        'tabOptions
        '
        Me.tabOptions.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabOptions.Controls.Add(Me.txtPollingPeriod)
        Me.tabOptions.Controls.Add(Me.Label14)
        Me.tabOptions.Controls.Add(Me.Label15)
        Me.tabOptions.Controls.Add(Me.lblVer)
        Me.tabOptions.Controls.Add(Me.chkZENRILINLoggingEnabled)
        Me.tabOptions.Controls.Add(Me.txtMinorCyclePeriod)
        Me.tabOptions.Controls.Add(Me.Label10)
        Me.tabOptions.Controls.Add(Me.Label12)
        Me.tabOptions.Controls.Add(Me.Label11)
        Me.tabOptions.Controls.Add(Me.Label13)
        Me.tabOptions.Controls.Add(Me.txtIMG)
        Me.tabOptions.Controls.Add(Me.chkDiagnosticLoggingEnabled)
        Me.tabOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Size = New System.Drawing.Size(272, 182)
        Me.tabOptions.TabIndex = 1
        Me.tabOptions.Text = "Options"
        '
        'txtPollingPeriod
        '
        Me.txtPollingPeriod.Location = New System.Drawing.Point(128, 64)
        Me.txtPollingPeriod.MaxLength = 4
        Me.txtPollingPeriod.Name = "txtPollingPeriod"
        Me.txtPollingPeriod.Size = New System.Drawing.Size(32, 20)
        Me.txtPollingPeriod.TabIndex = 2
        Me.txtPollingPeriod.Text = "100"
        Me.txtPollingPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 66)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 16)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Polling Period:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(160, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 16)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "ms"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVer
        '
        Me.lblVer.Location = New System.Drawing.Point(208, 8)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(56, 16)
        Me.lblVer.TabIndex = 12
        Me.lblVer.Text = "Ver: ?.?"
        Me.lblVer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkZENRILINLoggingEnabled
        '
        Me.chkZENRILINLoggingEnabled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkZENRILINLoggingEnabled.Location = New System.Drawing.Point(16, 144)
        Me.chkZENRILINLoggingEnabled.Name = "chkZENRILINLoggingEnabled"
        Me.chkZENRILINLoggingEnabled.Size = New System.Drawing.Size(144, 24)
        Me.chkZENRILINLoggingEnabled.TabIndex = 4
        Me.chkZENRILINLoggingEnabled.Text = "ZENRILIN Logging Enabled"
        '
        'txtMinorCyclePeriod
        '
        Me.txtMinorCyclePeriod.Location = New System.Drawing.Point(128, 40)
        Me.txtMinorCyclePeriod.MaxLength = 5
        Me.txtMinorCyclePeriod.Name = "txtMinorCyclePeriod"
        Me.txtMinorCyclePeriod.Size = New System.Drawing.Size(32, 20)
        Me.txtMinorCyclePeriod.TabIndex = 1
        Me.txtMinorCyclePeriod.Text = "50"
        Me.txtMinorCyclePeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Minor Cycle Period:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(160, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "ms"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDiagnosticLoggingEnabled
        '
        Me.chkDiagnosticLoggingEnabled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDiagnosticLoggingEnabled.Location = New System.Drawing.Point(16, 120)
        Me.chkDiagnosticLoggingEnabled.Name = "chkDiagnosticLoggingEnabled"
        Me.chkDiagnosticLoggingEnabled.Size = New System.Drawing.Size(168, 24)
        Me.chkDiagnosticLoggingEnabled.TabIndex = 3
        Me.chkDiagnosticLoggingEnabled.Text = "Diagnostic Logging Enabled"
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(96, 288)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(104, 23)
        Me.lblCount.TabIndex = 3
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Main
        '
        Me.AcceptButton = Me.btnStopGo
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(298, 320)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnStopGo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelleRen"
        Me.grpSource.ResumeLayout(False)
        Me.grpDestination.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabConfiguration.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
