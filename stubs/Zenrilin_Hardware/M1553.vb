' Stand-in for the maker's hardware library Zenrilin_Hardware: a simulated MIL-STD-1553 channel, its
' RTs and messages, and its bus controller with its sets.
Imports System.IO

Namespace M1553

    Public Enum BUS_HALF
        A = 0
        B = 1
    End Enum

    Public Class Channels
        Implements IEnumerable

        Private m_List As New List(Of Channel)

        ' The simulation gives every channel the same behaviour, so the flag changes nothing.
        Public Function Add(ByVal Name As String, ByVal Flag As Boolean) As Channel
            Dim NewChannel As New Channel
            m_List.Add(NewChannel)
            Return NewChannel
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Channel
            Get
                Return m_List(Index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.GetEnumerator()
        End Function

    End Class

    Public Class Channel

        Private m_RTs(31) As RT
        Private m_BusController As New BusController
        Friend Logging As Boolean
        Public AllowBusControl As Boolean

        Public ReadOnly Property BusController() As BusController
            Get
                Return m_BusController
            End Get
        End Property

        Public ReadOnly Property RTs(ByVal Number As Integer) As RT
            Get
                If m_RTs(Number) Is Nothing Then m_RTs(Number) = New RT(Number)
                Return m_RTs(Number)
            End Get
        End Property

        Public Sub SetRefreshable(ByVal Value As Boolean)
            For Each Message As Message In Messages()
                Message.Refreshable = Value
            Next
        End Sub

        Public Sub SetLogging(ByVal Value As Boolean)
            Logging = Value
        End Sub

        Friend Sub Refresh()
            For Each Message As Message In Messages()
                If Message.Refreshable Then Message.Refresh()
            Next
        End Sub

        ' Every message starts a test from a count of 0 and all-zero words.
        Friend Sub Clear()
            For Each Message As Message In Messages()
                Message.Clear()
            Next
        End Sub

        Private Function Messages() As List(Of Message)
            Dim List As New List(Of Message)
            For Each Terminal As RT In m_RTs
                If Not Terminal Is Nothing Then List.AddRange(Terminal.Messages)
            Next
            Return List
        End Function

    End Class

    Public Class RT

        Private m_Number As Integer
        Private m_Tx(31) As TxMessage
        Private m_Rx(31) As RxMessage

        Friend Sub New(ByVal Number As Integer)
            m_Number = Number
        End Sub

        Public ReadOnly Property TxMessages(ByVal SubAddress As Integer) As TxMessage
            Get
                If m_Tx(SubAddress) Is Nothing Then m_Tx(SubAddress) = New TxMessage(m_Number, SubAddress)
                Return m_Tx(SubAddress)
            End Get
        End Property

        Public ReadOnly Property RxMessages(ByVal SubAddress As Integer) As RxMessage
            Get
                If m_Rx(SubAddress) Is Nothing Then m_Rx(SubAddress) = New RxMessage(m_Number, SubAddress)
                Return m_Rx(SubAddress)
            End Get
        End Property

        Friend Function Messages() As List(Of Message)
            Dim List As New List(Of Message)
            For Each Message As Message In m_Tx
                If Not Message Is Nothing Then List.Add(Message)
            Next
            For Each Message As Message In m_Rx
                If Not Message Is Nothing Then List.Add(Message)
            Next
            Return List
        End Function

    End Class

    Public Class DataWord
        Public Raw As Integer
    End Class

    ' A message as the program sees it: the count and words of the last Refresh. The bus writes the
    ' live count and words, which Refresh copies over.
    Public MustInherit Class Message

        Friend RT As Integer
        Friend SubAddress As Integer
        Private m_MsgCount As Long
        Private m_DataWords(31) As DataWord
        Private m_LiveCount As Long
        Private m_LiveWords(31) As Integer
        Public Refreshable As Boolean

        Friend Sub New(ByVal RT As Integer, ByVal SubAddress As Integer)
            Me.RT = RT
            Me.SubAddress = SubAddress
            For i As Integer = 0 To 31
                m_DataWords(i) = New DataWord
            Next
        End Sub

        Public ReadOnly Property MsgCount() As Long
            Get
                Return m_MsgCount
            End Get
        End Property

        Public ReadOnly Property DataWords(ByVal Index As Integer) As DataWord
            Get
                Return m_DataWords(Index)
            End Get
        End Property

        Friend Sub Transfer(ByVal Words() As Integer)
            SyncLock Me
                m_LiveCount = m_LiveCount + 1
                Words.CopyTo(m_LiveWords, 0)
            End SyncLock
        End Sub

        Friend Sub Clear()
            SyncLock Me
                m_LiveCount = 0
                Array.Clear(m_LiveWords, 0, m_LiveWords.Length)
                Refresh()
            End SyncLock
        End Sub

        Friend Sub Refresh()
            SyncLock Me
                m_MsgCount = m_LiveCount
                For i As Integer = 0 To 31
                    m_DataWords(i).Raw = m_LiveWords(i)
                Next
            End SyncLock
        End Sub

    End Class

    ' Sent by the RT to the bus controller.
    Public Class TxMessage
        Inherits Message

        Friend Sub New(ByVal RT As Integer, ByVal SubAddress As Integer)
            MyBase.New(RT, SubAddress)
        End Sub
    End Class

    ' Received by the RT from the bus controller.
    Public Class RxMessage
        Inherits Message

        Friend Sub New(ByVal RT As Integer, ByVal SubAddress As Integer)
            MyBase.New(RT, SubAddress)
        End Sub
    End Class

    Public Class BusController

        Private m_Sets As New SetCollection(Me)
        Private m_Active As [Set]
        Private m_Next As [Set]
        Private m_Cycle As Integer
        Public Enabled As Boolean

        Public ReadOnly Property Sets() As SetCollection
            Get
                Return m_Sets
            End Get
        End Property

        ' Runs the next minor cycle of the active set and returns the ms until the one after it.
        Friend Function RunMinorCycle(ByVal Hardware As HW, ByVal Channel As Channel, ByVal Device As DEVICE.Device) As Integer
            Dim Active As [Set]
            Dim Cycle As MinorCycle
            SyncLock Me
                If Not m_Next Is Nothing Then
                    m_Active = m_Next
                    m_Next = Nothing
                    m_Cycle = 0
                End If
                Active = m_Active
                If Active Is Nothing Then Return 50
                Cycle = Active.MinorCycles(m_Cycle Mod Active.MinorCycleCount)
                m_Cycle = m_Cycle + 1
            End SyncLock
            For Each Sequence As SequenceItem In Cycle.SequenceItems
                Dim Item As TransmitItem = Sequence.Item
                Dim Message As Message
                Dim Words() As Integer
                If Not Item.TxMessage Is Nothing Then
                    Message = Item.TxMessage
                    Words = RTAnswer(Device.Folder, Message, Item.WordCount)
                    ' An RT with no file gives no answer.
                    If Words Is Nothing Then Continue For
                Else
                    Message = Item.RxMessage
                    ReDim Words(Item.WordCount - 1)
                    For i As Integer = 0 To Item.WordCount - 1
                        Words(i) = Item.DataWords(i).Raw
                    Next
                End If
                Message.Transfer(Words)
                Hardware.Log(Channel, Device.TimeTickCount & " " & Sequence.Half.ToString() & " RT" & Message.RT & " SA" & Message.SubAddress & " " & _
                             IIf(TypeOf Message Is TxMessage, "Tx", "Rx") & " " & String.Join(" ", Array.ConvertAll(Words, Function(w) w.ToString("X4"))))
            Next
            Return Active.MinorCyclePeriod
        End Function

        ' The words of RT<rt>SA<sa>.txt, whitespace-separated hex; words the file lacks are 0.
        Private Function RTAnswer(ByVal Folder As String, ByVal Message As Message, ByVal WordCount As Integer) As Integer()
            Dim FileName As String = Path.Combine(Folder, "RT" & Message.RT & "SA" & Message.SubAddress & ".txt")
            If Not File.Exists(FileName) Then Return Nothing
            Dim Text() As String = File.ReadAllText(FileName).Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim Words(WordCount - 1) As Integer
            For i As Integer = 0 To Math.Min(WordCount, Text.Length) - 1
                Words(i) = Convert.ToInt32(Text(i), 16)
            Next
            Return Words
        End Function

        Friend Sub MakeActive(ByVal ActiveSet As [Set])
            SyncLock Me
                m_Next = ActiveSet
            End SyncLock
        End Sub

        Public Class SetCollection

            Private m_Controller As BusController
            Private m_List As New List(Of [Set])

            Friend Sub New(ByVal Controller As BusController)
                m_Controller = Controller
            End Sub

            Public Sub Clear()
                m_List.Clear()
            End Sub

            Public Function Add(ByVal Name As String, ByVal MinorCycleCount As Integer) As [Set]
                Dim NewSet As New [Set](m_Controller, MinorCycleCount)
                m_List.Add(NewSet)
                Return NewSet
            End Function

            Default Public ReadOnly Property Item(ByVal Index As Integer) As [Set]
                Get
                    Return m_List(Index)
                End Get
            End Property

        End Class

        Public Class [Set]

            Private m_Controller As BusController
            Private m_MinorCycles() As MinorCycle
            Private m_TransmitItems As New TransmitItemCollection
            Public IntermessageGap As Integer
            Public MinorCyclePeriod As Integer

            Friend Sub New(ByVal Controller As BusController, ByVal MinorCycleCount As Integer)
                m_Controller = Controller
                ReDim m_MinorCycles(MinorCycleCount - 1)
                For i As Integer = 0 To MinorCycleCount - 1
                    m_MinorCycles(i) = New MinorCycle
                Next
            End Sub

            Public ReadOnly Property TransmitItems() As TransmitItemCollection
                Get
                    Return m_TransmitItems
                End Get
            End Property

            Public ReadOnly Property MinorCycles(ByVal Index As Integer) As MinorCycle
                Get
                    Return m_MinorCycles(Index)
                End Get
            End Property

            Friend ReadOnly Property MinorCycleCount() As Integer
                Get
                    Return m_MinorCycles.Length
                End Get
            End Property

            ' Takes effect from the next minor cycle on.
            Public Sub MakeActive()
                m_Controller.MakeActive(Me)
            End Sub

        End Class

        Public Class TransmitItemCollection

            Private m_List As New List(Of TransmitItem)

            Public Function Add(ByVal TxMessage As TxMessage, ByVal RxMessage As RxMessage, ByVal Parity As PARITY, ByVal WordCount As Integer) As TransmitItem
                Dim Item As New TransmitItem(TxMessage, RxMessage, WordCount)
                m_List.Add(Item)
                Return Item
            End Function

            Public Function TransmitItem(ByVal Index As Integer) As TransmitItem
                Return m_List(Index)
            End Function

        End Class

        Public Class TransmitItem

            Private m_DataWords(31) As DataWord
            Friend TxMessage As TxMessage
            Friend RxMessage As RxMessage
            Friend WordCount As Integer

            Friend Sub New(ByVal TxMessage As TxMessage, ByVal RxMessage As RxMessage, ByVal WordCount As Integer)
                Me.TxMessage = TxMessage
                Me.RxMessage = RxMessage
                Me.WordCount = WordCount
                For i As Integer = 0 To 31
                    m_DataWords(i) = New DataWord
                Next
            End Sub

            Public ReadOnly Property DataWords(ByVal Index As Integer) As DataWord
                Get
                    Return m_DataWords(Index)
                End Get
            End Property

        End Class

        Public Class MinorCycle

            Private m_SequenceItems As New SequenceItemCollection

            Public ReadOnly Property SequenceItems() As SequenceItemCollection
                Get
                    Return m_SequenceItems
                End Get
            End Property

        End Class

        Public Class SequenceItemCollection
            Implements IEnumerable

            Private m_List As New List(Of SequenceItem)

            Public Sub Add(ByVal Item As TransmitItem, ByVal Half As BUS_HALF)
                m_List.Add(New SequenceItem(Item, Half))
            End Sub

            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return m_List.GetEnumerator()
            End Function

        End Class

        Friend Class SequenceItem
            Friend Item As TransmitItem
            Friend Half As BUS_HALF

            Friend Sub New(ByVal Item As TransmitItem, ByVal Half As BUS_HALF)
                Me.Item = Item
                Me.Half = Half
            End Sub
        End Class

    End Class

End Namespace
