' Edits RT emulation transmit items and values through m_DataAccess and reports each result to
' ErrorCheck with the action, table name, row ID and parent ID. It also computes how much of a
' minor cycle's period its transmit items take, so that a new period or transmission speed can be
' rejected when the items would no longer fit. The ARINC 429 checks charge every item one 32-bit
' word plus the set's gap at the channel's speed. The MIL-STD-1553 checks add up word times for
' each item from its source and destination messages. Close resets the package state, and two
' helpers turn a mode code into display text and read the ARINC 717 flag.
Option Explicit On

Partial Public Class Package
    ''' <summary>
    ''' Names the kind of change passed to ErrorCheck and carried in Data_Changed notifications.
    ''' </summary>
    Public Enum DATAACCESSMETHOD
        [Add] = 1
        Update = 2
        [Delete] = 3
    End Enum

    ''' <summary>
    ''' Signature for change notifications: FullRefresh True asks for a reload of everything, and
    ''' ParentID is -1 when the caller has no parent to report.
    ''' </summary>
    Public Delegate Sub Data_ChangedEventHandler(ByVal Action As DATAACCESSMETHOD, ByVal TableName As TABLENAME, ByVal ID As Long, ByVal FullRefresh As Boolean, ByVal ParentID As Long)

    ''' <summary>
    ''' Returns the data layer's result, or -1 with m_ErrorText set when the subaddress check fails,
    ''' in which case nothing is changed. The item's own ID is passed to Check_RTemSubaddress along
    ''' with the set and the new message's subaddress.
    ''' </summary>
    Public Function Update_RTemTransmitItem(ByVal ID As Long, ByVal RTemSetID As Long, ByVal MsgID As Long, ByVal WordCount As Integer, ByVal Comment As String) As Long
        Dim DR As DataRow
        Dim MsgDR As DataRow
        Dim P_DR As DataRow

        DR = m_DataAccess.GetRow(TABLENAME.RTEMTRANSMITITEM, ID)
        MsgDR = m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgID)

        P_DR = m_DataAccess.GetParentRow(TABLENAME.RTEMSET, RTemSetID)

        ' The subaddress comes from the newly chosen message, not the stored one, so switching to
        ' a message on a subaddress that is already taken is refused.
        If Check_RTemSubaddress(RTemSetID, CInt(MsgDR.Item("SubAddress")), ID) = False Then
            m_ErrorText = "This RT has already defined the data on this subaddress (" & MsgDR.Item("SubAddress") & "). Please edit the existing RT data to continue."
            Return -1
        End If

        'If the Message has changed then delete any Values as it makes no sense to allow this to pass.
        If MsgID <> DR.Item("MsgID") Then
            ' Deletion runs before the update and only when the message ID differs from the stored
            ' one; an unchanged message keeps all its values.
            For Each DR In m_DataAccess.GetChildRows(TABLENAME.RTEMTRANSMITITEM, TABLENAME.RTEMTRANSMITVALUE, ID, "")
                m_DataAccess.DeleteRow(TABLENAME.RTEMTRANSMITVALUE, CLng(DR.Item("ID")))
            Next
        End If

        ' The stored name is rebuilt from the message and word count on every update, so it
        ' follows any change to either.
        Update_RTemTransmitItem = m_DataAccess.Update_RTemTransmitItem(ID, RTemSetID, MsgID, WordCount, GetRTemTransmitItemName(MsgID, WordCount), Comment)
        ErrorCheck(Update_RTemTransmitItem, DATAACCESSMETHOD.Update, "RTemTransmitItem", ID, False, -1)
    End Function

    Public Function Delete_RTemTransmitItem(ByVal ID As Long) As Long
        Dim ParentID As Long

        ' The parent ID is read first, while the row still exists, and is then handed to
        ' ErrorCheck as the parent of the deleted item.
        ParentID = CLng(m_DataAccess.GetParentRow(TABLENAME.RTEMTRANSMITITEM, ID).Item("ID"))
        Delete_RTemTransmitItem = m_DataAccess.DeleteRow(TABLENAME.RTEMTRANSMITITEM, ID)
        ErrorCheck(Delete_RTemTransmitItem, DATAACCESSMETHOD.Delete, "RTemTransmitItem", ID, False, ParentID)
    End Function

    'RTemTransmitValue Object
    Public Function Add_RTemTransmitValue(ByVal RTemTransmitItemID As Long, ByVal WordDIReceiveID As Long, ByVal Parity As String, ByVal Value As String) As Long
        ' The data layer takes Parity before WordDIReceiveID, the reverse of this method's
        ' parameters; the returned value also serves as the row ID given to ErrorCheck.
        Add_RTemTransmitValue = m_DataAccess.Add_RTemTransmitValue(RTemTransmitItemID, Parity, WordDIReceiveID, Value)
        ErrorCheck(Add_RTemTransmitValue, DATAACCESSMETHOD.Add, "RTemTransmitValue", Add_RTemTransmitValue, False, -1)
    End Function

    Public Sub Close()
        ' Clears all loaded data and resets every flag to its default, then raises a Delete on the
        ' PACKAGE table with FullRefresh True. m_PackageID is not reset, so the notification
        ' carries the ID of the package just closed.
        m_DataAccess.Clear()
        m_PackageName = ""
        m_FileName = ""
        m_ErrorText = ""
        m_Locked = False
        m_ReadOnly = False
        m_EventsEnabled = True
        m_Modified = False

        RaiseEvent Data_Changed(DATAACCESSMETHOD.Delete, TABLENAME.PACKAGE, m_PackageID, True, -1)
    End Sub

    Public Function GetModeCodeText(ByVal ModeCode As Integer) As String
        Dim Result As String

        ' The integer is compared against the MODE_CODES values 0 to 31; any other value matches
        ' no case and the function returns Nothing.
        Select Case ModeCode
            Case MODE_CODES.DYNAMIC_BUS_CONTROL
                Result = "DYNAMIC BUS CONTROL"
            Case MODE_CODES.SYNCHRONISE
                Result = "SYNCHRONISE"
            Case MODE_CODES.TRANSMIT_STATUS_WORD
                Result = "TRANSMIT STATUS WORD"
            Case MODE_CODES.INITIATE_SELF_TEST
                Result = "INITIATE SELF TEST"
            Case MODE_CODES.TRANSMITTER_SHUTDOWN
                Result = "TRANSMITTER SHUTDOWN"
            Case MODE_CODES.OVERRIDE_TRANSMITTER_SHUTDOWN
                Result = "OVERRIDE TRANSMITTER SHUTDOWN"
            Case MODE_CODES.INHIBIT_TERMINAL_FLAG_BIT
                Result = "INHIBIT TERMINAL FLAG BIT"
            Case MODE_CODES.OVERRIDE_INHIBIT_TERMINAL_FLAG_BIT
                Result = "OVERRIDE INHIBIT TERMINAL FLAG BIT"
            Case MODE_CODES.RESET_REMOTE_TERMINAL
                Result = "RESET REMOTE TERMINAL"
            Case MODE_CODES.RESERVED_01001
                Result = "RESERVED 01001"
            Case MODE_CODES.RESERVED_01010
                Result = "RESERVED 01010"
            Case MODE_CODES.RESERVED_01011
                Result = "RESERVED 01011"
            Case MODE_CODES.RESERVED_01100
                Result = "RESERVED 01100"
            Case MODE_CODES.RESERVED_01101
                Result = "RESERVED 01101"
            Case MODE_CODES.RESERVED_01110
                Result = "RESERVED 01110"
            Case MODE_CODES.RESERVED_01111
                Result = "RESERVED 01111"
            Case MODE_CODES.TRANSMIT_VECTOR_WORD
                Result = "TRANSMIT VECTOR WORD"
            Case MODE_CODES.SYNCHRONISE_WITH_DATA
                Result = "SYNCHRONISE WITH DATA"
            Case MODE_CODES.TRANSMIT_LAST_COMMAND
                Result = "TRANSMIT LAST COMMAND"
            Case MODE_CODES.TRANSMIT_BIT_WORD
                Result = "TRANSMIT BIT WORD"
            Case MODE_CODES.SELECTED_TRANSMITTER_SHUTDOWN
                Result = "SELECTED TRANSMITTER SHUTDOWN"
            Case MODE_CODES.OVERRIDE_SELECTED_TRANSMITTER_SHUTDOWN
                Result = "OVERRIDE SELECTED TRANSMITTER SHUTDOWN"
            Case MODE_CODES.RESERVED_10110
                Result = "RESERVED_10110"
            Case MODE_CODES.RESERVED_10111
                Result = "RESERVED_10111"
            Case MODE_CODES.RESERVED_11000
                Result = "RESERVED_11000"
            Case MODE_CODES.RESERVED_11001
                Result = "RESERVED_11001"
            Case MODE_CODES.RESERVED_11010
                Result = "RESERVED_11010"
            Case MODE_CODES.RESERVED_11011
                Result = "RESERVED_11011"
            Case MODE_CODES.RESERVED_11100
                Result = "RESERVED_11100"
            Case MODE_CODES.RESERVED_11101
                Result = "RESERVED_11101"
            Case MODE_CODES.RESERVED_11110
                Result = "RESERVED_11110"
            Case MODE_CODES.RESERVED_11111
                Result = "RESERVED_11111"
        End Select

        Return Result
    End Function

    Private Function Check_A429TransDefTransSpeed(ByVal TransDefID As Long, ByVal NewTransSpeed As Double) As Boolean
        Dim DR As DataRow

        ' A single set that would overflow at the proposed speed fails the whole change, and a
        ' definition with no sets passes. The gap is left at -1 so that each minor cycle uses its
        ' own set's InterwordGap.
        For Each DR In GetChildRows(TABLENAME.TRANSMISSIONDEF, TABLENAME.TIMINGSET, TransDefID, "Index")
            If Not Check_A429SetPeriod(CLng(DR.Item("ID")), CDec(DR.Item("Period")), NewTransSpeed, -1) Then Return False
        Next

        Return True
    End Function

    Private Function Check_A429SetPeriod(ByVal SetID As Long, ByVal NewPeriod As Decimal, Optional ByVal TransSpeed As Double = -1, Optional ByVal InterwordGap As Long = -1) As Boolean
        Dim DR As DataRow

        ' True only when the proposed period is at least the time used by each minor cycle of the
        ' set, so the busiest cycle decides. A TransSpeed or InterwordGap of -1 means the stored
        ' channel speed or set gap is used, which lets callers test a new value before saving it.
        For Each DR In GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "Index")
            If CDbl(NewPeriod) < GetA429UsedMCPeriod(CLng(DR.Item("ID")), TransSpeed, InterwordGap) Then Return False
        Next

        Return True
    End Function

    Private Function GetA429UsedMCPeriod(ByVal MinorCycleID As Long, Optional ByVal TransSpeed As Double = -1, Optional ByVal InterwordGap As Long = -1) As Double
        Dim TransmitItemTime As Double
        Dim SetRow, TransmissionDefRow, ChannelRow As DataRow

        ' Climbs from minor cycle to timing set to transmission definition, then takes the first
        ' channel row that references that definition for its speed.
        SetRow = GetParentRow(TABLENAME.MINORCYCLE, MinorCycleID)
        TransmissionDefRow = GetParentRow(TABLENAME.TIMINGSET, CLng(SetRow.Item("ID")))
        ChannelRow = GetRows(TABLENAME.CHANNEL, "TransmissionDefID = " & TransmissionDefRow.Item("ID"), "")(0)

        If TransSpeed = -1 Then TransSpeed = CDbl(ChannelRow.Item("TransSpeed"))
        If InterwordGap = -1 Then InterwordGap = CLng(SetRow.Item("InterwordGap"))

        TransmitItemTime = 1 / TransSpeed 'Period of a bit

        GetA429UsedMCPeriod = 0

        Dim TransmitItemRow As DataRow

        ' Every transmit item costs one 32-bit word plus the gap, whatever it holds. Example: a
        ' speed of 100000 and a gap of 4 give 1/100000 * 36 = 0.00036 per item, so three items use
        ' 0.00108.
        For Each TransmitItemRow In GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleID, "Index")
            GetA429UsedMCPeriod += (TransmitItemTime * (32 + InterwordGap))
        Next
    End Function

    Private Function GetA429TransmitItemTime(ByVal SetID As Long) As Double
        Dim DR, ChannelRow, TransmissionDefRow As DataRow

        ' Gives the time one ARINC 429 item takes in a set, computed as in GetA429UsedMCPeriod but
        ' always from stored values. With a speed of 12500 and a gap of 4: 36 bits * 0.00008 =
        ' 0.00288.
        DR = GetRow(TABLENAME.TIMINGSET, SetID)
        TransmissionDefRow = GetParentRow(TABLENAME.TIMINGSET, CLng(DR.Item("ID")))
        ChannelRow = GetRows(TABLENAME.CHANNEL, "TransmissionDefID = " & TransmissionDefRow.Item("ID"), "")(0)

        GetA429TransmitItemTime = 1 / ChannelRow.Item("TransSpeed") 'Time each bit takes (in seconds).  Word length is 32 bits (including parity).

        Dim InterwordGap As Integer

        InterwordGap = CInt(DR.Item("InterwordGap"))

        Return GetA429TransmitItemTime * (32 + InterwordGap)
    End Function

    Private Function Check_M1553SetPeriod(ByVal SetID As Long, ByVal NewPeriod As Decimal, Optional ByVal IntermessageGap As Long = -1) As Boolean
        Dim DR As DataRow

        ' Uses the same rule as the ARINC 429 check: the set fits only if the proposed period is
        ' no smaller than the usage of each of its minor cycles, and a gap of -1 uses the set's
        ' stored InterwordGap.
        For Each DR In GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "Index")
            If NewPeriod < GetM1553UsedMCPeriod(CLng(DR.Item("ID")), IntermessageGap) Then Return False
        Next

        Return True
    End Function

    Private Function GetM1553UsedMCPeriod(ByVal MinorCycleID As Long, Optional ByVal IntermessageGap As Long = -1) As Double
        Dim MsgRow, RTRow, TransmitItemRow, SetRow As DataRow
        Dim Time As Integer

        SetRow = GetParentRow(TABLENAME.MINORCYCLE, MinorCycleID)
        If IntermessageGap = -1 Then IntermessageGap = CLng(SetRow.Item("InterwordGap"))

        GetM1553UsedMCPeriod = 0

        ' For each item, a source or destination message adds 20, or 52 when its RT number is not
        ' 31. The data part adds 20 for subaddress 0 or 31, otherwise 20 per word, and then the
        ' gap is added. Example: source and destination on non-broadcast RTs, subaddress 5,
        ' WordCount 3 and gap 4 give 52 + 52 + 60 + 4 = 168.
        For Each TransmitItemRow In GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleID, "Index")
            Time = 0
            If Not IsDBNull(TransmitItemRow.Item("MsgSourceID")) Then
                MsgRow = GetRow(TABLENAME.MESSAGE, CLng(TransmitItemRow("MsgSourceID")))
                RTRow = GetParentRow(TABLENAME.MESSAGE, CLng(TransmitItemRow("MsgSourceID")))
                If RTRow.Item("RTNumber") = 31 Then 'If Source RT is a broadcast RT then there is no status word
                    Time += 20
                Else
                    Time += 20 + 32
                End If
            End If
            If Not IsDBNull(TransmitItemRow.Item("MsgDestinationID")) Then
                MsgRow = GetRow(TABLENAME.MESSAGE, CLng(TransmitItemRow("MsgDestinationID")))
                RTRow = GetParentRow(TABLENAME.MESSAGE, CLng(TransmitItemRow("MsgDestinationID")))
                If RTRow.Item("RTNumber") = 31 Then 'If Destination RT is a broadcast RT then there is no status word
                    Time += 20
                Else
                    Time += 20 + 32
                End If
            End If
            ' When both source and destination are set, MsgRow holds the destination message, so
            ' its subaddress decides. Subaddress 0 or 31 marks a mode code, which costs one
            ' word instead of WordCount words.
            If MsgRow.Item("SubAddress") = 0 Or MsgRow.Item("SubAddress") = 31 Then 'Command word. (See above for Status word)
                Time += 20
            Else 'Data word(s).
                Time += (TransmitItemRow.Item("WordCount") * 20)
            End If
            Time += CInt(IntermessageGap)
            ' Time is an Integer, but / is floating division, so 168 is added as 0.168 rather than
            ' truncated to 0.
            GetM1553UsedMCPeriod += (Time / 1000)
        Next
    End Function

    Private Function GetM1553TransmitItemTime(ByVal SetID As Long, ByVal SourceID As Long, ByVal DestinationID As Long, ByVal WordCount As Integer) As Double
        Dim MsgRow, RTRow, SetRow As DataRow
        Dim Time As Integer

        ' Prices a single item from message IDs, where -1 means that side is absent. It uses the
        ' same counts as GetM1553UsedMCPeriod and always takes the set's stored InterwordGap.
        ' Example: a broadcast destination only, subaddress 3, WordCount 2 and gap 4 give 20 + 40
        ' + 4 = 64, returned as 0.064.
        SetRow = GetRow(TABLENAME.TIMINGSET, SetID)

        'Create a status word...
        If SourceID <> -1 Then
            MsgRow = GetRow(TABLENAME.MESSAGE, SourceID)
            RTRow = GetParentRow(TABLENAME.MESSAGE, SourceID)
            If RTRow.Item("RTNumber") = 31 Then 'If Source RT is a broadcast RT then there is no status word
                Time += 20
            Else
                Time += 20 + 32
            End If
        End If

        If DestinationID <> -1 Then
            MsgRow = GetRow(TABLENAME.MESSAGE, DestinationID)
            RTRow = GetParentRow(TABLENAME.MESSAGE, DestinationID)
            If RTRow.Item("RTNumber") = 31 Then 'If Destination RT is a broadcast RT then there is no status word
                Time += 20
            Else
                Time += 20 + 32
            End If
        End If

        ' When both IDs are given, MsgRow holds the destination message because it is assigned
        ' last, so the destination's subaddress chooses between one command word and WordCount
        ' data words.
        If MsgRow.Item("SubAddress") = 0 Or MsgRow.Item("SubAddress") = 31 Then 'Command word. (See above for Status word)
            Time += 20
        Else 'Data word(s).
            Time += (WordCount * 20)
        End If

        Time += SetRow.Item("InterwordGap")

        Return (Time / 1000)
    End Function

    Public Function IsA717() As Boolean
        Dim DR As DataRow

        DR = GetARINC429()
        ' A missing ARINC429 row and a null IsA717 column both count as False; only a stored True
        ' returns True.
        If (DR Is Nothing) OrElse IsDBNull(DR.Item("IsA717")) Then
            IsA717 = False
        Else
            IsA717 = CBool(DR.Item("IsA717"))
        End If
    End Function

End Class
