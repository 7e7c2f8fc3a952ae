' Stand-in for the maker's hardware library Zenrilin_Hardware, which is not in the repo: it simulates
' the interface card. Each folder under <Personal>/Zenrilin/Sim/ is a device with one MIL-STD-1553
' channel, named by the folder; the file RT<rt>SA<sa>.txt in it holds the hex words that RT answers
' with. Only the members that PelleRen calls are here.
Imports System.IO

Public Enum PARITY
    ODD
End Enum

Public Class HW

    Private m_Devices As New DEVICE.Devices
    Private m_Channels As New M1553.Channels
    Private m_Threads As New List(Of Threading.Thread)
    Private m_Running As Boolean
    Private m_FreshThreshold As Integer
    Private m_LogLock As New Object

    ' Transfers are appended to this file while it is set and the channel's logging is on.
    Public LogFileName As String = ""
    Public LoggingEnabled As Boolean

    Public ReadOnly Property Devices() As DEVICE.Devices
        Get
            Return m_Devices
        End Get
    End Property

    Public ReadOnly Property M1553_Channels() As M1553.Channels
        Get
            Return m_Channels
        End Get
    End Property

    Public Sub SetFreshThreshold(ByVal Milliseconds As Integer)
        m_FreshThreshold = Milliseconds
    End Sub

    ' Runs the active set of each channel whose bus control is allowed and enabled, one minor cycle
    ' every MinorCyclePeriod ms on a background thread, on the open device.
    Public Sub StartTest()
        Dim Device As DEVICE.Device = m_Devices.OpenDevice()
        If Device Is Nothing Then Exit Sub
        Device.StartTicks()
        m_Running = True
        For Each Channel As M1553.Channel In m_Channels
            Channel.Clear()
            If Channel.AllowBusControl And Channel.BusController.Enabled Then
                Dim Controller As M1553.BusController = Channel.BusController
                Dim Bus As New Threading.Thread(Sub()
                                                    Do While m_Running
                                                        Threading.Thread.Sleep(Controller.RunMinorCycle(Me, Channel, Device))
                                                    Loop
                                                End Sub)
                Bus.IsBackground = True
                m_Threads.Add(Bus)
                Bus.Start()
            End If
        Next
    End Sub

    ' The simulation keeps nothing between tests, so the flag changes nothing.
    Public Sub StopTest(ByVal Flag As Boolean)
        m_Running = False
        For Each Bus As Threading.Thread In m_Threads
            Bus.Join()
        Next
        m_Threads.Clear()
    End Sub

    ' Copies the device's latest counts and words into every refreshable message.
    Public Sub Refresh()
        For Each Channel As M1553.Channel In m_Channels
            Channel.Refresh()
        Next
    End Sub

    Friend Sub Log(ByVal Channel As M1553.Channel, ByVal Line As String)
        If LogFileName <> "" And Channel.Logging Then
            SyncLock m_LogLock
                File.AppendAllText(LogFileName, Line & Environment.NewLine)
            End SyncLock
        End If
    End Sub

End Class
