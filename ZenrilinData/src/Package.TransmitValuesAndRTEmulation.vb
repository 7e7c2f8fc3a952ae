' Builds display names for transmit items and manages the transmit data stored under bus timing
' sets and under emulated RTs. Values are added to and cleared from matching transmit items across
' every minor cycle of a timing set. Emulated RTs, their RTemSets and their RTemTransmitItems can
' be added, updated and deleted. All reads and writes go through m_DataAccess rows looked up by
' table and ID, and each change result is reported through ErrorCheck, while a rule that fails
' puts text in m_ErrorText and returns -1. Deletes read the parent ID before removing a row, so
' the parent can still be reindexed or reported, and an active RTemSet is flagged through
' Update_SetActiveRTemSet.
Partial Public Class Package

#Region " Class Procedures "
    ''' <summary>
    ''' Builds the display text for a timing-set transmit item. Under ARINC 717 the text starts with
    ''' the two-digit index. Otherwise a label item shows its name and octal, with the SDI after a
    ''' slash when one is given. When either message ID is not -1, the message text built below
    ''' replaces any label text. In the non-717 case with LabelID -1 and both message IDs -1,
    ''' strText is never assigned and Nothing is returned.
    ''' </summary>
    Private Function GetTransmitItemName(ByVal Index As Long, ByVal SDI As String, ByVal LabelID As Long, ByVal MsgSourceID As Long, ByVal MsgDestinationID As Long, ByVal WordCount As Integer, Optional ByVal ModeCode As MODE_CODES = MODE_CODES.DYNAMIC_BUS_CONTROL) As String
        Dim strText As String
        Dim strMsgName As String
        Dim rowRow As DataRow
        Dim rowParentRow As DataRow

        If IsA717() Then
            'item name is: index. label name (Octal) (Word Count)
            If LabelID = -1 Then
                ' Format pads the index to two digits, so Index 3 with no label gives "03. Word
                ' (001)".
                strText = Format(Index, "00") & ". Word (001)"
            Else
                rowRow = m_DataAccess.GetRow(TABLENAME.LABEL, LabelID)
                strText = Format(Index, "00") & ". " & rowRow.Item("Name") & " (" & rowRow.Item("Octal") & ")"
            End If
        Else
            'item name is: Name (Octal/SDI)
            If LabelID <> -1 Then
                rowRow = m_DataAccess.GetRow(TABLENAME.LABEL, LabelID)
                ' An empty SDI drops the slash. For example, octal 203 gives "Name (203)" with no
                ' SDI and "Name (203/01)" with SDI "01".
                If SDI = "" Then
                    strText = rowRow.Item("Name") & " (" & rowRow.Item("Octal") & ")"
                Else
                    strText = rowRow.Item("Name") & " (" & rowRow.Item("Octal") & "/" & SDI & ")"
                End If
            End If
        End If

        ' Not binds looser than =, so this test reads "either message ID is set". A side given as
        ' -1 is written as BC in the text.
        If Not MsgSourceID = -1 Or Not MsgDestinationID = -1 Then
            'append message info
            If MsgSourceID = -1 Then
                'append dest message
                rowRow = m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgDestinationID)
                ' The message's parent row is the RT, which supplies the RTNumber shown first in
                ' the brackets.
                rowParentRow = m_DataAccess.GetParentRow(TABLENAME.MESSAGE, MsgDestinationID)
                ' Subaddresses 0 and 31 carry mode codes. The shown name therefore comes from the
                ' ModeCode enum with underscores turned into spaces, and the enum's numeric value
                ' takes the word count slot.
                If rowRow.Item("SubAddress") = 0 Or rowRow.Item("SubAddress") = 31 Then
                    strMsgName = Replace(ModeCode.ToString, "_", " ")
                    WordCount = ModeCode
                Else
                    strMsgName = rowRow.Item("Name")
                End If
                ' A destination message on RT 5, subaddress 2 with WordCount 4 gives "BC -> Name
                ' (5/2/4)".
                strText = "BC -> " & strMsgName & " (" & rowParentRow.Item("RTNumber") & "/" & rowRow.Item("SubAddress") & "/" & WordCount & ")"
            ElseIf MsgDestinationID = -1 Then
                'append source message
                rowRow = m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgSourceID)
                rowParentRow = m_DataAccess.GetParentRow(TABLENAME.MESSAGE, MsgSourceID)
                If rowRow.Item("SubAddress") = 0 Or rowRow.Item("SubAddress") = 31 Then
                    strMsgName = Replace(ModeCode.ToString, "_", " ")
                    WordCount = ModeCode
                Else
                    strMsgName = rowRow.Item("Name")
                End If
                ' This mirrors the destination-only case with the arrow reversed, for example
                ' "Name (5/2/4) -> BC".
                strText = strMsgName & " (" & rowParentRow.Item("RTNumber") & "/" & rowRow.Item("SubAddress") & "/" & WordCount & ") -> BC"
            Else
                'get text for source
                rowRow = m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgSourceID)
                rowParentRow = m_DataAccess.GetParentRow(TABLENAME.MESSAGE, MsgSourceID)
                If rowRow.Item("SubAddress") = 0 Or rowRow.Item("SubAddress") = 31 Then
                    strMsgName = Replace(ModeCode.ToString, "_", " ")
                    WordCount = ModeCode
                Else
                    strMsgName = rowRow.Item("Name")
                End If
                ' With both IDs set, the text describes an RT-to-RT transfer: the source part
                ' here, then the destination part appended below. WordCount keeps any mode-code
                ' value assigned in this block when the destination part is built.
                strText = strMsgName & " (" & rowParentRow.Item("RTNumber") & "/" & rowRow.Item("SubAddress") & "/" & WordCount & ") -> "
                'get text for destination
                rowRow = m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgDestinationID)
                rowParentRow = m_DataAccess.GetParentRow(TABLENAME.MESSAGE, MsgDestinationID)
                If rowRow.Item("SubAddress") = 0 Or rowRow.Item("SubAddress") = 31 Then
                    strMsgName = Replace(ModeCode.ToString, "_", " ")
                    WordCount = ModeCode
                Else
                    strMsgName = rowRow.Item("Name")
                End If
                strText &= strMsgName & " (" & rowParentRow.Item("RTNumber") & "/" & rowRow.Item("SubAddress") & "/" & WordCount & ")"
            End If
        End If

        'return transmit item name
        Return strText

    End Function

    ''' <summary>
    ''' Gets the transmit item name for a command word message.
    ''' </summary>
    ''' <param name="MsgID">The ID of the command word message.</param>
    ''' <param name="ModeCode">An optional ModeCode index.</param>
    ''' <returns>A string containing the name of the RTemTransmitItem.</returns>
    Public Function GetRTemTransmitItemName(ByVal MsgID As Long, Optional ByVal ModeCode As Long = -1) As String

        Dim strName As String
        Dim rowCW As DataRow = Me.m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgID)

        ' On a mode-code subaddress the name comes from GetModeCodeText with the given ModeCode,
        ' which is -1 when the caller omits it. Any other subaddress uses the message's own Name.
        If rowCW.Item("SubAddress") = 0 Or rowCW.Item("SubAddress") = 31 Then
            strName = Me.GetModeCodeText(ModeCode)
        Else
            strName = rowCW.Item("Name")
        End If

        Return strName

    End Function

    ''' <summary>
    ''' Removes one transmit item and renumbers what remains in its minor cycle. The parent minor
    ''' cycle ID is read before the delete, because the row and its parent link are gone afterwards.
    ''' ReIndex then closes the gap in the item order, and ErrorCheck gets the parent ID together
    ''' with the delete result, which is also returned.
    ''' </summary>
    Public Function Delete_TransmitItem(ByVal ID As Long) As Long

        Dim lngReturn As Long
        Dim lngMinorCycleID As Long

        'get minor cycle id
        lngMinorCycleID = Me.m_DataAccess.GetParentRow(TABLENAME.TRANSMITITEM, ID).Item("ID")

        'delete transmit item
        lngReturn = Me.m_DataAccess.DeleteRow(TABLENAME.TRANSMITITEM, ID)

        'reindex minor cycle
        m_DataAccess.ReIndex(TABLENAME.TRANSMITITEM, lngMinorCycleID)

        'check for error
        Me.ErrorCheck(lngReturn, DATAACCESSMETHOD.Delete, "TransmitItem", ID, False, lngMinorCycleID)

        'return
        Return lngReturn

    End Function

    ''' <summary>
    ''' Attaches Value to every transmit item in the timing set whose LabelID and SDI match,
    ''' searching all of its minor cycles. A label scheduled in several minor cycles therefore gets
    ''' a value in each of them. The AndAlso guard keeps DBNull LabelIDs out of the comparison.
    ''' lngReturn holds only the result of the last add, and it stays 0 when nothing matches; that
    ''' value goes to ErrorCheck and back to the caller.
    ''' </summary>
    Public Function Add_ARINC429TransmitValue(ByVal SetID As Long, ByVal LabelID As Long, ByVal SDI As String, ByVal Value As String, ByVal LabelDIReceiveID As Long) As Long

        Dim lngReturn As Long
        Dim rowMinorcycle As DataRow
        Dim rowTransmitItem As DataRow
        Dim rowMinorcycles As DataRow()
        Dim rowTransmitItems As DataRow()

        'get minorcycles
        rowMinorcycles = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")

        'loop through each minorcycle
        For Each rowMinorcycle In rowMinorcycles
            'get transmititems
            rowTransmitItems = Me.m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, rowMinorcycle.Item("ID"), "")
            'loop through each transmititem
            For Each rowTransmitItem In rowTransmitItems
                'add transmitvalues
                If Not IsDBNull(rowTransmitItem.Item("LabelID")) AndAlso (rowTransmitItem.Item("LabelID") = LabelID And rowTransmitItem.Item("SDI") = SDI) Then
                    'add transmitvalue for item
                    lngReturn = m_DataAccess.Add_TransmitValue(BUSTYPE.ARINC429, rowTransmitItem.Item("ID"), Value, LabelDIReceiveID)
                End If
            Next
        Next

        'error check
        ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Add, "TransmitValue", -1, False, -1)

        'return
        Return lngReturn

    End Function

    ''' <summary>
    ''' Walks the timing set like Add_ARINC429TransmitValue, but an item matches on message source,
    ''' destination and word count. A DBNull ID column matches only a -1 argument, and a filled
    ''' column matches only an equal ID. And binds tighter than Or, so each half reads as (null And
    ''' -1) Or (set AndAlso equal). For example, an item with MsgSourceID DBNull, MsgDestinationID
    ''' 12 and WordCount 4 matches (-1, 12, 4) but not (7, 12, 4).
    ''' </summary>
    Public Function Add_MILSTD1553TransmitValue(ByVal SetID As Long, ByVal MsgSourceID As Long, ByVal MsgDestinationID As Long, ByVal WordCount As Integer, ByVal Value As String, ByVal WordDIReceiveID As Long) As Long

        Dim lngReturn As Long
        Dim rowMinorcycle As DataRow
        Dim rowTransmitItem As DataRow
        Dim rowMinorcycles As DataRow()
        Dim rowTransmitItems As DataRow()

        'get minorcycles
        rowMinorcycles = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")

        'loop through each minorcycle
        For Each rowMinorcycle In rowMinorcycles
            'get transmititems
            rowTransmitItems = Me.m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, rowMinorcycle.Item("ID"), "")
            'loop through each transmititem
            For Each rowTransmitItem In rowTransmitItems
                'add transmitvalue for item
                If (IsDBNull(rowTransmitItem.Item("MsgSourceID")) And MsgSourceID = -1 Or (Not IsDBNull(rowTransmitItem.Item("MsgSourceID")) AndAlso rowTransmitItem.Item("MsgSourceID") = MsgSourceID)) And _
                (IsDBNull(rowTransmitItem.Item("MsgDestinationID")) And MsgDestinationID = -1 Or (Not IsDBNull(rowTransmitItem.Item("MsgDestinationID")) AndAlso rowTransmitItem.Item("MsgDestinationID") = MsgDestinationID)) And _
                 rowTransmitItem.Item("WordCount") = WordCount Then
                    ' Each add overwrites lngReturn, so the result of the last matching item is
                    ' what gets returned.
                    lngReturn = m_DataAccess.Add_TransmitValue(BUSTYPE.MILSTD1553, rowTransmitItem.Item("ID"), Value, WordDIReceiveID)
                End If
            Next
        Next

        'error check
        ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Add, "TransmitValue", -1, False, -1)

        'return
        Return lngReturn

    End Function

    ''' <summary>
    ''' Deletes every transmit value under each transmit item in the timing set that matches LabelID
    ''' and SDI, across all minor cycles. The transmit items themselves are kept.
    ''' </summary>
    Public Function Clear_ARINC429TransmitValues(ByVal SetID As Long, ByVal LabelID As Long, ByVal SDI As String) As Long

        Dim lngReturn As Long
        Dim rowMinorcycle As DataRow
        Dim rowTransmitItem As DataRow
        Dim rowTransmitValue As DataRow
        Dim rowMinorcycles As DataRow()
        Dim rowTransmitItems As DataRow()
        Dim rowTransmitValues As DataRow()

        'get minorcycles
        rowMinorcycles = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")

        'loop through each minorcycle
        For Each rowMinorcycle In rowMinorcycles
            'get transmititems
            rowTransmitItems = Me.m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, rowMinorcycle.Item("ID"), "")
            'loop through each transmititem
            For Each rowTransmitItem In rowTransmitItems
                'remove transmitvalues
                If Not IsDBNull(rowTransmitItem.Item("LabelID")) Then
                    ' This test is nested under the IsDBNull check because VB's And evaluates both
                    ' sides, so a single combined If would still compare a DBNull LabelID.
                    If rowTransmitItem.Item("LabelID") = LabelID And rowTransmitItem.Item("SDI") = SDI Then
                        'get transmitvalues
                        rowTransmitValues = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, rowTransmitItem.Item("ID"), "")
                        'delete transmitval for item
                        For Each rowTransmitValue In rowTransmitValues
                            ' A failed delete sets lngReturn to -1 and the loop carries on, and
                            ' later successes never reset it. The method therefore returns -1 if
                            ' any delete failed and 0 otherwise, including when there was nothing
                            ' to delete.
                            If m_DataAccess.DeleteRow(TABLENAME.TRANSMITVALUE, rowTransmitValue.Item("ID")) = -1 Then lngReturn = -1
                        Next rowTransmitValue
                    End If
                End If
            Next rowTransmitItem
        Next rowMinorcycle

        'error check
        ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Delete, "TransmitValue", -1, False, -1)

        'return
        Return lngReturn

    End Function

    ''' <summary>
    ''' Uses the same source, destination and word count matching as Add_MILSTD1553TransmitValue. It
    ''' deletes the transmit values of each matching item and keeps the items.
    ''' </summary>
    Public Function Clear_MILSTD1553TransmitValues(ByVal SetID As Long, ByVal MsgSourceID As Long, ByVal MsgDestinationID As Long, ByVal WordCount As Integer) As Long

        Dim lngReturn As Long
        Dim rowMinorcycle As DataRow
        Dim rowTransmitItem As DataRow
        Dim rowTransmitValue As DataRow
        Dim rowMinorcycles As DataRow()
        Dim rowTransmitItems As DataRow()
        Dim rowTransmitValues As DataRow()

        'get minorcycles
        rowMinorcycles = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")

        'loop through each minorcycle
        For Each rowMinorcycle In rowMinorcycles
            'get transmititems
            rowTransmitItems = Me.m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, rowMinorcycle.Item("ID"), "")
            'loop through each transmititem
            For Each rowTransmitItem In rowTransmitItems
                'remove transmitvalues
                If (IsDBNull(rowTransmitItem.Item("MsgSourceID")) And MsgSourceID = -1 Or (Not IsDBNull(rowTransmitItem.Item("MsgSourceID")) AndAlso rowTransmitItem.Item("MsgSourceID") = MsgSourceID)) And _
                (IsDBNull(rowTransmitItem.Item("MsgDestinationID")) And MsgDestinationID = -1 Or (Not IsDBNull(rowTransmitItem.Item("MsgDestinationID")) AndAlso rowTransmitItem.Item("MsgDestinationID") = MsgDestinationID)) And _
                rowTransmitItem.Item("WordCount") = WordCount Then
                    'get transmitvalues
                    rowTransmitValues = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, rowTransmitItem.Item("ID"), "")
                    'delete transmitval for item
                    For Each rowTransmitValue In rowTransmitValues
                        ' As in the ARINC 429 version, the -1 result sticks once any delete fails,
                        ' and the remaining values are still attempted.
                        If m_DataAccess.DeleteRow(TABLENAME.TRANSMITVALUE, rowTransmitValue.Item("ID")) = -1 Then lngReturn = -1
                    Next rowTransmitValue
                End If
            Next rowTransmitItem
        Next rowMinorcycle

        'error check
        ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Delete, "TransmitValue", -1, False, -1)

        'return
        Return lngReturn

    End Function

    ''' <summary>
    ''' Deletes all of the RTemTransmitValues for a corresponding RTemTransmitItem.
    ''' </summary>
    ''' <param name="RTemTransmitItemID">The ID of the RTemTransmitItem.</param>
    ''' <returns>A long indicating success or failure.</returns>
    Public Function Clear_RTemTransmitValues(ByVal RTemTransmitItemID As Long) As Long

        Dim lngReturn As Long
        Dim rowRTemTransmitValue As DataRow
        Dim rowRTemTransmitValues() As DataRow

        'get RTemTransmitValue rows
        rowRTemTransmitValues = Me.m_DataAccess.GetChildRows(TABLENAME.RTEMTRANSMITITEM, TABLENAME.RTEMTRANSMITVALUE, RTemTransmitItemID, "")

        'loop through each value
        For Each rowRTemTransmitValue In rowRTemTransmitValues
            'delete row
            If Me.m_DataAccess.DeleteRow(TABLENAME.RTEMTRANSMITVALUE, rowRTemTransmitValue.Item("ID")) = -1 Then lngReturn = -1
        Next

        'error check
        Me.ErrorCheck(lngReturn, DATAACCESSMETHOD.Delete, "RTemTransmitValue", -1, False, -1)

        ' Returns 0 when the item has no values or every delete succeeds, and -1 once any delete
        ' has failed.
        Return lngReturn

    End Function

    ''' <summary>
    ''' Adds an emulated RT under a transmission definition. The RT row is looked up first to get
    ''' its RTNumber for the duplicate check and its Name, which is stored as the emulation's name.
    ''' Check_RTemRTNumber gets -1 as the ID to exclude, since no row exists yet for this emulation.
    ''' </summary>
    Public Function Add_RTemRT(ByVal TransmissionDefID As Long, ByVal RTID As Long, ByVal BusEmulation As Integer, ByVal Status As Short, ByVal Comment As String, ByVal WrapAroundSA As Integer, ByVal WillAcceptDBC As Boolean) As Long

        Dim rowRT As DataRow
        Dim lngReturn As Long

        'get RT row to retrieve the RT number
        rowRT = m_DataAccess.GetRow(TABLENAME.RT, RTID)

        'check to ensure that the rtemrt is not a duplicate
        If Not Check_RTemRTNumber(TransmissionDefID, rowRT("RTNumber"), -1) Then
            ' On this path nothing is written and ErrorCheck is not called; the caller sees -1 and
            ' must read m_ErrorText. The message covers both a repeated RT and RT 31.
            m_ErrorText = "This RT has already been defined for emulation within this set or you have tried to emulate RT 31 which is not permitted. Please delete or update the existing emulation definition to continue."
            lngReturn = -1
        Else
            lngReturn = m_DataAccess.Add_RTemRT(TransmissionDefID, RTID, BusEmulation, Status, rowRT("Name"), WrapAroundSA, WillAcceptDBC, Comment)
            ' The value returned by the add is passed to ErrorCheck as the record ID.
            ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Add, "RTemRT", lngReturn, False, -1)
        End If

        Return lngReturn

    End Function

    ''' <summary>
    ''' Updates an emulated RT, passing its own ID to Check_RTemRTNumber so the row is not counted
    ''' as a duplicate of itself. The stored name is taken again from the RT row given by RTID.
    ''' </summary>
    Public Function Update_RTemRT(ByVal ID As Long, ByVal TransmissionDefID As Long, ByVal RTID As Long, ByVal BusEmulation As Integer, ByVal Status As Short, ByVal Comment As String, ByVal WrapAroundSA As Integer, ByVal WillAcceptDBC As Boolean) As Long

        ' The existing row is read before the update so its old RTID can be compared with the new
        ' one.
        Dim rowRTemRT As DataRow
        Dim rowRT As DataRow
        Dim lngReturn As Long

        'get RTemRT row
        rowRTemRT = m_DataAccess.GetRow(TABLENAME.RTEMRT, ID)

        'get RT row to retrieve the RT number
        rowRT = m_DataAccess.GetRow(TABLENAME.RT, RTID)

        'check to ensure that the rtemrt is not a duplicate
        If Not Check_RTemRTNumber(TransmissionDefID, rowRT("RTNumber"), ID) Then
            m_ErrorText = "This RT has already been defined for emulation within this set. Please delete or update the existing emulation definition to continue."
            lngReturn = -1
        Else
            'if new rtid delete all existing rtemsets 
            'because we are also deleting all of the commandwordset data
            If RTID <> rowRTemRT("RTID") Then
                ' When the emulated RT changes, its RTemSets are removed before the update,
                ' because they were defined against the old RT's messages.
                For Each rowRTemSet As DataRow In m_DataAccess.GetChildRows(TABLENAME.RTEMRT, TABLENAME.RTEMSET, ID, "")
                    ' This goes straight to DeleteRow, so the reindexing and active-set handling
                    ' in Delete_RTemSet do not run here. The sets are all removed in any case.
                    m_DataAccess.DeleteRow(TABLENAME.RTEMSET, rowRTemSet("ID"))
                Next
            End If

            lngReturn = m_DataAccess.Update_RTemRT(ID, TransmissionDefID, RTID, BusEmulation, Status, rowRT("Name"), WrapAroundSA, WillAcceptDBC, Comment)
            ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Update, "RTemRT", ID, False, -1)
        End If

        Return lngReturn

    End Function

    ''' <summary>
    ''' Deletes an emulated RT. The parent transmission definition ID is read before the delete so
    ''' ErrorCheck can still be given it afterwards. No reindex follows.
    ''' </summary>
    Public Function Delete_RTemRT(ByVal ID As Long) As Long

        Dim lngReturn As Long
        Dim lngParentTransmissionDefID As Long

        'get parent transmissiondef id
        lngParentTransmissionDefID = Me.m_DataAccess.GetParentRow(TABLENAME.RTEMRT, ID).Item("ID")

        'delete rtemrt
        lngReturn = m_DataAccess.DeleteRow(TABLENAME.RTEMRT, ID)

        'error check
        ErrorCheck(lngReturn, Package.DATAACCESSMETHOD.Delete, "RTemRT", ID, False, lngParentTransmissionDefID)

        'return
        Return lngReturn

    End Function

    ''' <summary>
    ''' Adds an RTemSet at the next index that GetNextIndex gives for this RT. No return type is
    ''' declared, so the function returns Object. lngReturn holds the Add_RTemSet result, which is
    ''' used as the new set's ID both for activation and for ErrorCheck.
    ''' </summary>
    Public Function Add_RTemSet(ByVal RTemRTID As Long, ByVal Name As String, ByVal Active As Boolean, ByVal Comment As String)

        Dim lngIndex As Integer
        Dim lngReturn As Object

        'get index for new rtemset
        lngIndex = m_DataAccess.GetNextIndex(TABLENAME.RTEMSET, RTemRTID)

        'insert new set
        lngReturn = m_DataAccess.Add_RTemSet(RTemRTID, Name, Active, lngIndex, Comment)

        'if rtemset active than flag the rtemset as active in the database
        If Active Then
            ' Activation has to follow the insert, because it needs the ID that the insert
            ' returns.
            Update_SetActiveRTemSet(RTemRTID, lngReturn)
        End If

        'error check
        ErrorCheck(lngReturn, DATAACCESSMETHOD.Add, "RTemSet", lngReturn, False, -1)

        Return lngReturn

    End Function

    ''' <summary>
    ''' Updates an RTemSet, first reading its parent RT ID, which both the data-access update and
    ''' activation need. Passing Active as False makes no call to Update_SetActiveRTemSet.
    ''' </summary>
    Public Function Update_RTemSet(ByVal ID As Long, ByVal Name As String, ByVal Active As Boolean, ByVal Comment As String)

        Dim lngReturn As Object
        Dim lngParentRTemRTID As Long

        'get parent RTemRT ID
        lngParentRTemRTID = Me.m_DataAccess.GetParentRow(TABLENAME.RTEMSET, ID).Item("ID")

        'update rtemset   
        lngReturn = m_DataAccess.Update_RTemSet(ID, lngParentRTemRTID, Name, Active, Comment)

        'if rtemset active than update the active status
        If Active Then
            Update_SetActiveRTemSet(lngParentRTemRTID, ID)
        End If

        'error check
        ErrorCheck(lngReturn, DATAACCESSMETHOD.Update, "RTemSet", ID, False, -1)

        Return lngReturn

    End Function

    ''' <summary>
    ''' Deletes an RTemSet. The parent ID and the Active flag are read before the delete, since
    ''' neither can be read from the removed row. If the deleted set was active, another set takes
    ''' over. For example, with sets ordered A, B, C and A active, deleting A makes B active.
    ''' ReIndex then closes the gap in either case.
    ''' </summary>
    Public Function Delete_RTemSet(ByVal ID As Long)

        Dim lngReturn As Object
        Dim lngParentRTemRTID As Long
        Dim rowRTemSet As DataRow

        'get parent rtemrt id
        lngParentRTemRTID = Me.m_DataAccess.GetParentRow(TABLENAME.RTEMSET, ID).Item("ID")

        'get rtemset row
        rowRTemSet = Me.m_DataAccess.GetRow(TABLENAME.RTEMSET, ID)

        'if active :
        If rowRTemSet.Item("Active") Then
            'delete rtemset
            lngReturn = m_DataAccess.DeleteRow(TABLENAME.RTEMSET, ID)
            'select first remaining rtemset by index as active
            Dim rowRTemSets() As DataRow = m_DataAccess.GetChildRows(TABLENAME.RTEMRT, TABLENAME.RTEMSET, lngParentRTemRTID, "Index")
            ' The children are sorted by Index, so element 0 is the lowest remaining set. The
            ' Length check covers deleting the last set, which leaves no set active.
            If rowRTemSets.Length > 0 Then Update_SetActiveRTemSet(lngParentRTemRTID, rowRTemSets(0).Item("ID"))
            'if inactive than delete
        Else
            lngReturn = m_DataAccess.DeleteRow(TABLENAME.RTEMSET, ID)
        End If

        'reindex rtemsets
        m_DataAccess.ReIndex(TABLENAME.RTEMSET, lngParentRTemRTID)

        'error check
        ErrorCheck(lngReturn, DATAACCESSMETHOD.Delete, "RTemSet", ID, False, lngParentRTemRTID)

        Return lngReturn

    End Function

    ''' <summary>
    ''' Adds an RTemTransmitItem after three checks in order: the message must not be Rx, its ID_0
    ''' must equal the parent RTemRT's RTID, and Check_RTemSubaddress must accept its subaddress
    ''' within this set, with -1 excluding no row. Each failure sets m_ErrorText and returns -1
    ''' without calling ErrorCheck. The stored name comes from GetRTemTransmitItemName with
    ''' WordCount passed as its ModeCode argument, so on subaddress 0 or 31 the word count selects
    ''' the mode code text.
    ''' </summary>
    Public Function Add_RTemTransmitItem(ByVal RTemSetID As Long, ByVal MsgID As Long, ByVal WordCount As Integer, ByVal Comment As String) As Long

        Dim lngReturn As Long
        Dim rowMessage As DataRow
        Dim rowRTemSet As DataRow
        Dim rowRTemRT As DataRow
        Dim strName As String

        'get message row
        rowMessage = Me.m_DataAccess.GetRow(TABLENAME.MESSAGE, MsgID)

        'get rtemset
        rowRTemSet = Me.m_DataAccess.GetRow(TABLENAME.RTEMSET, RTemSetID)

        'get rtemrt
        rowRTemRT = Me.m_DataAccess.GetParentRow(TABLENAME.RTEMSET, RTemSetID)

        'set error if message is not on a transmit subaddress
        If rowMessage.Item("Flow") = "Rx" Then
            m_ErrorText = "You can only define Tx message data on an emulating RT."
            lngReturn = -1
            'set error if message is not from this rtemrt
        ElseIf rowMessage.Item("ID_0") <> rowRTemRT.Item("RTID") Then
            m_ErrorText = "The message definition you have selected does not belong to this RT. Please select a message from the corresponding RT."
            lngReturn = -1
        Else
            'if this is not a unique subaddress for the RTemSet then throw an error
            If Not Check_RTemSubaddress(RTemSetID, rowMessage.Item("SubAddress"), -1) Then
                ' The rejected subaddress number is included in the message so the user can find
                ' the existing data for it.
                m_ErrorText = "This RT has already defined the data on this subaddress (" & rowMessage.Item("SubAddress") & "). Please edit the existing RT data to continue."
                lngReturn = -1
            Else
                'add rtemtransmititem
                lngReturn = Me.m_DataAccess.Add_RTemTransmitItem(RTemSetID, MsgID, WordCount, Me.GetRTemTransmitItemName(MsgID, WordCount), Comment)
                'error check
                Me.ErrorCheck(lngReturn, DATAACCESSMETHOD.Add, "RTemTransmitItem", lngReturn, False, -1)
            End If
        End If

        Return lngReturn

    End Function
#End Region

End Class
