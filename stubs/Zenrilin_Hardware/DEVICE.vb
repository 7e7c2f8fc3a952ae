' Stand-in for the maker's hardware library Zenrilin_Hardware: the simulated devices, one for each
' folder under <Personal>/Zenrilin/Sim/.
Imports System.IO

Namespace DEVICE

    Public Class Devices
        Implements IEnumerable

        Private m_List As New List(Of Device)

        ' The list always starts with the "NODEVICE" entry; the simulation lists every device.
        Public Sub Refresh(ByVal Filter As String)
            m_List.Clear()
            m_List.Add(New Device("NODEVICE", "", 0))
            Dim SimFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Zenrilin", "Sim")
            If Directory.Exists(SimFolder) Then
                Dim Folders() As String = Directory.GetDirectories(SimFolder)
                Array.Sort(Folders)
                For Each Folder As String In Folders
                    m_List.Add(New Device(Path.GetFileName(Folder), Folder, 1))
                Next
            End If
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.GetEnumerator()
        End Function

        Friend Function OpenDevice() As Device
            Return m_List.Find(Function(d) d.IsOpen)
        End Function

    End Class

    Public Class Device

        Private m_Serial As String
        Private m_ChannelCount As Integer
        Private m_Clock As Stopwatch
        Friend Folder As String
        Friend IsOpen As Boolean

        Friend Sub New(ByVal Serial As String, ByVal Folder As String, ByVal ChannelCount As Integer)
            m_Serial = Serial
            Me.Folder = Folder
            m_ChannelCount = ChannelCount
        End Sub

        Public ReadOnly Property Serial() As String
            Get
                Return m_Serial
            End Get
        End Property

        Public ReadOnly Property M1553ChannelCount() As Integer
            Get
                Return m_ChannelCount
            End Get
        End Property

        ' Milliseconds since the running test started on this device.
        Public ReadOnly Property TimeTickCount() As Long
            Get
                If m_Clock Is Nothing Then Return 0
                Return m_Clock.ElapsedMilliseconds
            End Get
        End Property

        Public Sub Open()
            IsOpen = True
        End Sub

        ' The simulation has nothing to flush, so the flag changes nothing.
        Public Sub Close(ByVal Flag As Boolean)
            IsOpen = False
        End Sub

        Friend Sub StartTicks()
            m_Clock = Stopwatch.StartNew()
        End Sub

        Public Overrides Function ToString() As String
            Return m_Serial
        End Function

    End Class

End Namespace
