' Duplicates rows of the package's tables, together with their child rows, under a new parent;
' reorders sibling rows by rewriting their Index values; and maintains the package's ARINC 429 and
' MIL-STD 1553 bus records along with their transmission definitions. Every read and write goes
' through m_DataAccess, while the Add_ methods called here build the new rows. Bus state lives in
' the shared fields m_ARINC429ID, m_MILSTD1553ID, m_MILSTD1553TransmissionDefID and
' m_MILSTD1553RTemDefID, with -1 meaning no record. Update_MILSTD1553 and Delete_MILSTD1553 act on
' the row held in m_MILSTD1553ID, which Add_MILSTD1553 sets.
Option Explicit On

Partial Public Class Package

#Region " Public Methods "

    ''' <summary>
    ''' Copy a row from a table and its child rows if it has any to a new parent
    ''' </summary>
    Public Function CopyRow(ByVal Table As TABLENAME, ByVal ID As Int64, ByVal NewParentID As Int64) As Int64

        ' The function name doubles as the return variable: a bare CopyRow reads the ID just
        ' returned by the Add_ call, while CopyRow(...) with arguments recurses to copy one child
        ' under that new ID. Children are copied only when that ID is not -1, and a Table value
        ' with no Case leaves the result at 0, the Int64 default. Example: copying a MESSAGE
        ' copies each WORD under the new message, and each WORD copy in turn copies its
        ' WORDDATAITEM rows.
        Dim tempRow As DataRow
        Dim tempRows() As DataRow
        Dim st As Int32

        ' The source row is read once here, and tempRow is reused for each child row inside the
        ' loops below, so every field of the source row has to be read before its child loop
        ' starts.
        tempRow = GetRow(Table, ID)

        Select Case Table
            Case TABLENAME.LABEL
                Dim Logged As Boolean

                ' A NULL Logged column is copied as False instead of being handed to CBool.
                If IsDBNull(tempRow("Logged")) Then
                    Logged = False
                Else
                    Logged = CBool(tempRow("Logged"))
                End If

                CopyRow = Add_Label(NewParentID, CStr(tempRow("Name")), CStr(tempRow("Octal")), _
                                    CLng(tempRow("EquipID")), CBool(tempRow("SDISpecified")), _
                                    CStr(tempRow("SSM")), CStr(tempRow("Comment")), CStr(tempRow("Name00")), _
                                    CStr(tempRow("Name01")), CStr(tempRow("Name10")), CStr(tempRow("Name11")), _
                                    Logged)

                If CopyRow <> -1 Then

                    ' Child data items are looked up by the original label ID with no sort column,
                    ' and each one is attached to the new label ID now held in CopyRow.
                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.LABELDATAITEM, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)

                        CopyRow(TABLENAME.LABELDATAITEM, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If
            Case TABLENAME.LABELDATAITEM

                ' The empty string after Units is a fixed argument, not a value read from the
                ' source row, so that field is not carried over to the copy.
                CopyRow = Add_LabelDataItem(NewParentID, CStr(tempRow("Name")), CStr(tempRow("ConvType")), _
                                    CStr(tempRow("ConvForm")), CLng(tempRow("MSBPos")), CDec(tempRow("MSBWeight")), _
                                    CLng(tempRow("FieldLength")), CLng(tempRow("Sign")), CStr(tempRow("Units")), "", _
                                    CStr(tempRow("Comment")), CInt(tempRow("Precision")))

            Case TABLENAME.WORDDATAITEM

                CopyRow = Add_WordDataItem(NewParentID, CStr(tempRow("Name")), CStr(tempRow("ConvType")), _
                                    CStr(tempRow("ConvForm")), CLng(tempRow("MSBPos")), CDec(tempRow("MSBWeight")), _
                                   CLng(tempRow("FieldLength")), CStr(tempRow("Sign")), CStr(tempRow("Units")), "", _
                                   CStr(tempRow("Comment")), CInt(tempRow("Precision")))

            Case TABLENAME.WORD
                Dim IsDoubleWord As Boolean

                ' A NULL DoubleWord column is copied as a single word.
                If IsDBNull(tempRow("DoubleWord")) Then
                    IsDoubleWord = False
                Else
                    IsDoubleWord = CBool(tempRow("DoubleWord"))
                End If

                CopyRow = Add_Word(NewParentID, CStr(tempRow("Name")), CStr(tempRow("Comment")), CInt(tempRow("Index")), IsDoubleWord)

                If CopyRow <> -1 Then

                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.WORDDATAITEM, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.WORDDATAITEM, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If
            Case TABLENAME.MESSAGE

                Dim Logged As Boolean

                If IsDBNull(tempRow("Logged")) Then
                    Logged = False
                Else
                    Logged = CBool(tempRow("Logged"))
                End If

                CopyRow = Add_Message(NewParentID, CStr(tempRow("Name")), CStr(tempRow("Flow")), _
                                      CStr(tempRow("Comment")), CInt(tempRow("SubAddress")), Logged)

                If CopyRow <> -1 Then

                    ' Words are fetched without a sort column; each copied word passes its own
                    ' source Index to Add_Word, so the order of this loop is not what sets their
                    ' Index.
                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.WORD, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.WORD, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If
            Case TABLENAME.PAGE

                CopyRow = Add_Page(NewParentID, CStr(tempRow("Name")), CStr(tempRow("colour")), CStr(tempRow("picaptioncolour")), CStr(tempRow("picaptionfont")), CStr(tempRow("Comment")))

                If CopyRow <> -1 Then

                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.PAGEITEM, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)

                        CopyRow(TABLENAME.PAGEITEM, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If

            Case TABLENAME.PAGEITEM

                ' The bus of a page item follows which receive ID column is filled:
                ' LabelDIReceiveID is tested first and gives ARINC429, WordDIReceiveID gives
                ' MILSTD1553, and a row with neither is copied as BUSTYPE.NONE with -1 as the
                ' receive ID. A row with both filled is copied as ARINC429.
                If Not IsDBNull(tempRow("LabelDIReceiveID")) Then
                    CopyRow = Add_PageItem(NewParentID, BUSTYPE.ARINC429, CLng(tempRow("LabelDIReceiveID")), _
                                       CStr(tempRow("Name")), _
                                       CStr(tempRow("Label")), CStr(tempRow("ControlType")), _
                                       CStr(tempRow("Font")), CStr(tempRow("Position")), _
                                       CStr(tempRow("Colour")), CBool(tempRow("Enabled")), _
                                       CBool(tempRow("Visible")), CBool(tempRow("Locked")), _
                                       CStr(tempRow("Action")), CStr(tempRow("Comment")), CBool(tempRow("Border")), CBool(tempRow("HeaderVisible")), CBool(tempRow("FooterVisible")), CStr(tempRow("FooterCaption")), CStr(tempRow("CustomAttributes")), CStr(tempRow("HeaderFooterBackColour")), CStr(tempRow("HotKey")))
                ElseIf Not IsDBNull(tempRow("WordDIReceiveID")) Then
                    CopyRow = Add_PageItem(NewParentID, BUSTYPE.MILSTD1553, CLng(tempRow("WordDIReceiveID")), _
                                       CStr(tempRow("Name")), _
                                       CStr(tempRow("Label")), CStr(tempRow("ControlType")), _
                                       CStr(tempRow("Font")), CStr(tempRow("Position")), _
                                       CStr(tempRow("Colour")), CBool(tempRow("Enabled")), _
                                       CBool(tempRow("Visible")), CBool(tempRow("Locked")), _
                                       CStr(tempRow("Action")), CStr(tempRow("Comment")), CBool(tempRow("Border")), CBool(tempRow("HeaderVisible")), CBool(tempRow("FooterVisible")), CStr(tempRow("FooterCaption")), CStr(tempRow("CustomAttributes")), CStr(tempRow("HeaderFooterBackColour")), CStr(tempRow("HotKey")))
                Else
                    CopyRow = Add_PageItem(NewParentID, BUSTYPE.NONE, -1, CStr(tempRow("Name")), _
                                       CStr(tempRow("Label")), CStr(tempRow("ControlType")), _
                                       CStr(tempRow("Font")), CStr(tempRow("Position")), _
                                       CStr(tempRow("Colour")), CBool(tempRow("Enabled")), _
                                       CBool(tempRow("Visible")), CBool(tempRow("Locked")), _
                                       CStr(tempRow("Action")), CStr(tempRow("Comment")), CBool(tempRow("Border")), CBool(tempRow("HeaderVisible")), CBool(tempRow("FooterVisible")), CStr(tempRow("FooterCaption")), CStr(tempRow("CustomAttributes")), CStr(tempRow("HeaderFooterBackColour")), CStr(tempRow("HotKey")))
                End If


            Case TABLENAME.TIMINGSET
                ' The copied set is renamed with a "Copy of " prefix, so "Cruise" becomes "Copy of
                ' Cruise", and False is passed in the fourth position rather than a value from the
                ' source row.
                CopyRow = Add_Set(NewParentID, "Copy of " & tempRow("Name"), CDec(tempRow("Period")), False, CStr(tempRow("Comment")), CLng(tempRow("InterwordGap")), CStr(tempRow("Parity")))

                If CopyRow <> -1 Then

                    ' Minor cycles are fetched sorted by Index so they are added under the new set
                    ' in their source order; the RTEMRT children of the same set are copied only
                    ' after all minor cycles.
                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.MINORCYCLE, ID, "Index")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.MINORCYCLE, CLng(tempRow("ID")), CopyRow)
                    Next st

                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.RTEMRT, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.RTEMRT, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If
            Case TABLENAME.MINORCYCLE
                CopyRow = Add_MinorCycle(NewParentID, CStr(tempRow("Name")))

                If CopyRow <> -1 Then

                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.TRANSMITITEM, ID, "Index")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.TRANSMITITEM, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If
            Case TABLENAME.TRANSMITITEM
                Dim SetID As Int64
                Dim LabelID As Int64, MsgSourceID As Int64, MsgDestinationID As Int64
                ' Stays "Odd" when the source Parity column is NULL.
                Dim Parity As String = "Odd"

                ' The bus type is inferred from which reference is filled, and a later test
                ' overrides an earlier one, so a row with both LabelID and MsgSourceID set ends as
                ' MILSTD1553. Example: LabelID 7 with both message IDs NULL gives bus ARINC429,
                ' and -1 is passed for both message IDs.
                Dim bus As BUSTYPE = BUSTYPE.NONE

                If IsDBNull(tempRow("LabelID")) Then
                    LabelID = -1
                Else
                    LabelID = CLng(tempRow("LabelID"))
                    bus = BUSTYPE.ARINC429
                End If

                If IsDBNull(tempRow("MsgSourceID")) Then
                    MsgSourceID = -1
                Else
                    MsgSourceID = CLng(tempRow("MsgSourceID"))
                    bus = BUSTYPE.MILSTD1553
                End If

                If IsDBNull(tempRow("MsgDestinationID")) Then
                    MsgDestinationID = -1
                Else
                    MsgDestinationID = CLng(tempRow("MsgDestinationID"))
                    bus = BUSTYPE.MILSTD1553
                End If

                If Not IsDBNull(tempRow("Parity")) Then
                    Parity = CStr(tempRow("Parity"))
                End If

                ' NewParentID is the new minor cycle. Its parent row is the set that
                ' Add_TransmitItem takes first.
                SetID = CLng(m_DataAccess.GetParentRow(TABLENAME.MINORCYCLE, NewParentID)("ID"))

                CopyRow = Add_TransmitItem(SetID, NewParentID, _
                            CStr(tempRow("Comment")), CStr(tempRow("SDI")), CStr(tempRow("SSM")), LabelID, _
                            MsgSourceID, MsgDestinationID, CInt(tempRow("WordCount")), CStr(tempRow("Bus")), Parity)

                If CopyRow <> -1 Then

                    Dim ValueID As Int64

                    ' Transmit values are not copied through CopyRow; each is added directly
                    ' through m_DataAccess under the new transmit item, taking its receive ID from
                    ' LabelDIReceiveID when bus is ARINC429 and from WordDIReceiveID in every
                    ' other case, including BUSTYPE.NONE.
                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.TRANSMITVALUE, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)

                        If bus = BUSTYPE.ARINC429 Then
                            ValueID = CLng(tempRow("LabelDIReceiveID"))
                        Else
                            ValueID = CLng(tempRow("WordDIReceiveID"))
                        End If

                        m_DataAccess.Add_TransmitValue(bus, CopyRow, CStr(tempRow("Value")), ValueID)
                    Next st

                End If
            Case TABLENAME.RTEMRT
                ' The emulated RT's fields are copied as stored, and its RTEMSET children are then
                ' copied under the new ID.
                CopyRow = Add_RTemRT(NewParentID, CLng(tempRow("RTID")), _
                    CInt(tempRow("BusEmulation")), CShort(tempRow("Status")), CStr(tempRow("Comment")), _
                    CInt(tempRow("WrapAroundSA")), CBool(tempRow("WillAcceptDBC")))

                If CopyRow <> -1 Then
                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.RTEMSET, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.RTEMSET, CLng(tempRow("ID")), CopyRow)
                    Next st
                End If
            Case TABLENAME.RTEMSET

                ' The result of Add_RTemSet is converted with CLng before the -1 test.
                CopyRow = CLng(Add_RTemSet(NewParentID, CStr(tempRow("Name")), CBool(tempRow("Active")), CStr(tempRow("Comment"))))

                If CopyRow <> -1 Then

                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.RTEMTRANSMITITEM, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        CopyRow(TABLENAME.RTEMTRANSMITITEM, CLng(tempRow("ID")), CopyRow)
                    Next st

                End If
            Case TABLENAME.RTEMTRANSMITITEM
                ' Only MsgID, WordCount and Comment are carried across to the new item under
                ' NewParentID.
                CopyRow = Add_RTemTransmitItem(NewParentID, _
                                               CLng(tempRow("MsgID")), CInt(tempRow("WordCount")), CStr(tempRow("Comment")))

                If CopyRow <> -1 Then

                    tempRows = m_DataAccess.GetChildRows(Table, TABLENAME.RTEMTRANSMITVALUE, ID, "")

                    For st = 0 To tempRows.Length - 1
                        tempRow = tempRows(st)
                        'Don't copy the transmitvalues
                    Next st
                End If
        End Select
    End Function

    ''' <summary>
    ''' Delegates to m_DataAccess; Flow is taken ByRef, so any value m_DataAccess.GetParentage
    ''' writes into it reaches the caller.
    ''' </summary>
    Public Function GetParentage(ByVal Table As TABLENAME, ByVal ID As Int64, Optional ByVal IncludeBusType As Boolean = True, Optional ByRef Flow As String = "", Optional ByVal IncludeChannel As Boolean = True) As String
        Return m_DataAccess.GetParentage(Table, ID, IncludeBusType, Flow, IncludeChannel)
    End Function

    ''' <summary>
    ''' Thin pass-through to m_DataAccess; CopyRow and ShiftIndex call m_DataAccess.GetParentRow
    ''' directly instead of going through here.
    ''' </summary>
    Public Function GetParentRow(ByVal Table As TABLENAME, ByVal ID As Int64) As DataRow
        Return m_DataAccess.GetParentRow(Table, ID)
    End Function

    ''' <summary>
    ''' Shift an item's index up or down
    ''' </summary>
    ''' <remarks>This is specific to word index and transmit item. The lower the index, the higher the item</remarks>
    Private Function ShiftIndex(ByVal Table As TABLENAME, ByVal Index As Int32, ByVal ID As Int64, ByVal MoveUp As Boolean) As Boolean

        ' Gets the item's parent row, then all sibling rows of the same table under that parent
        ' sorted by Index, and looks for the sibling whose Index equals the given Index. When that
        ' sibling is found and is not the row ID itself, it and its neighbour get new Index
        ' values. Returns True only after that write; it stays False when there is no parent, no
        ' sibling has that Index, the match is ID itself, or the match is at the end the move
        ' would pass.
        Dim i As Int64
        Dim tmpRow As DataRow
        Dim tempRows() As DataRow

        ShiftIndex = False

        tmpRow = m_DataAccess.GetParentRow(Table, ID)

        If Not tmpRow Is Nothing Then

            tempRows = m_DataAccess.GetChildRows(CType(m_DataAccess.GetParent(Table), TABLENAME), Table, CLng(tmpRow("ID")), "Index")

            ' If no sibling matches, the For loop leaves i equal to tempRows.Length, which the
            ' next test reads as the not-found case.
            For i = 0 To tempRows.Length - 1

                If (tempRows(CInt(i))("Index") = Index) Then
                    Exit For
                End If

            Next i

            If (i <> tempRows.Length AndAlso tempRows(CInt(i))("ID") <> ID) Then

                ' Example with MoveUp and Index 3: the matched row at position i is written as 4
                ' and the row at i + 1 as 2. The call returns False without writing when the match
                ' is last in the sorted list.
                If MoveUp Then
                    If (i <> tempRows.Length - 1) Then
                        m_DataAccess.UpdateSingleField(Table, "Index", CLng(tempRows(CInt(i))("ID")), CStr(Index + 1))
                        m_DataAccess.UpdateSingleField(Table, "Index", CLng(tempRows(CInt(i + 1))("ID")), CStr(Index - 1))
                    Else
                        Exit Function
                    End If
                Else
                    ' Example with MoveUp False and Index 3: the matched row is written as 2 and
                    ' the row at i - 1 as 4. The call returns False without writing when the match
                    ' is first in the sorted list.
                    If (i <> 0) Then
                        m_DataAccess.UpdateSingleField(Table, "Index", CLng(tempRows(CInt(i))("ID")), CStr(Index - 1))
                        m_DataAccess.UpdateSingleField(Table, "Index", CLng(tempRows(CInt(i - 1))("ID")), CStr(Index + 1))
                    Else
                        Exit Function
                    End If
                End If

                ShiftIndex = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Maps a table name string to its TABLENAME value through m_DataAccess.
    ''' </summary>
    Public Function ResolveTableName(ByVal TableName As String) As TABLENAME
        Return m_DataAccess.ResolveTableName(TableName)
    End Function

#Region "ARINC429"
    ''' <summary>
    ''' Removes every channel under the ARINC 429 record through Delete_Channel before deleting that
    ''' record, then sets m_ARINC429ID to -1 so the next Add_Channel creates a new ARINC 429 record.
    ''' </summary>
    Public Function Delete_ARINC429() As Object

        Dim ChannelRow As DataRow
        Dim ChannelRows() As DataRow

        'This will cascade delete
        ChannelRows = m_DataAccess.GetChildRows(TABLENAME.ARINC429, TABLENAME.CHANNEL, m_ARINC429ID, "")

        ' The Nothing test covers m_DataAccess returning no array rather than an empty one.
        If Not ChannelRows Is Nothing Then
            For Each ChannelRow In ChannelRows
                Delete_Channel(CLng(ChannelRow("ID")))
            Next ChannelRow
        End If

        m_DataAccess.DeleteRow(TABLENAME.ARINC429, m_ARINC429ID)
        m_ARINC429ID = -1
    End Function

#Region "Channel"

    ''' <summary>
    ''' Adds a channel under the single ARINC 429 record, creating that record on first use. IsA717
    ''' only affects that creation and the transmitter name, so it has no effect on the record once
    ''' one exists.
    ''' </summary>
    Public Function Add_Channel(ByVal Name As String, ByVal Flow As String, _
                                ByVal FlowSpeed As String, ByVal TransSpeed As Decimal, ByVal Amplitude As Decimal, _
                                ByVal Comment As String, ByVal ChannelType As String, _
                               ByVal Extended As String, Optional ByVal IsA717 As Boolean = False) As Int64

        If (m_ARINC429ID = -1) Then
            'Must create an A429 record in order to do anything else, there can only be one
            m_ARINC429ID = m_DataAccess.Add_ARINC429(m_PackageID, IsA717)
        End If

        Dim ID As Int64
        Dim ChannelCount As Int32
        Dim IsTx As Boolean
        Dim TransmitterID As Int64

        ' Only a flow of exactly "Tx" gets a transmission definition, named from the bus and
        ' channel name, for example "ARINC 429 Left Transmitter" for Name "Left"; any other flow
        ' stores -1 as TransmitterID.
        If (Flow = "Tx") Then
            IsTx = True

            If (IsA717) Then
                TransmitterID = m_DataAccess.Add_TransmissionDef(m_PackageID, "ARINC 717 " & Name & " Transmitter")
            Else
                TransmitterID = m_DataAccess.Add_TransmissionDef(m_PackageID, "ARINC 429 " & Name & " Transmitter")
            End If
        Else
            TransmitterID = -1
        End If

        ' Counts existing channels with the same Flow across the whole CHANNEL table, doubling
        ' single quotes so a quote in Flow stays inside the filter literal. Example: two existing
        ' Rx channels give ChannelCount 2 when a third Rx channel is added.
        ChannelCount = CInt(m_DataAccess.GetRowCount(TABLENAME.CHANNEL, "Flow = '" & Replace(Flow, "'", "''") & "'"))

        ID = m_DataAccess.Add_Channel(m_ARINC429ID, Name, Flow, FlowSpeed, TransSpeed, Amplitude, Comment, ChannelType, TransmitterID, ChannelCount, Extended)
        ' IsTx is True only for "Tx" flows and is handed to ErrorCheck along with the new ID.
        ErrorCheck(ID, DATAACCESSMETHOD.Add, "Channel", ID, IsTx, -1)

        Return ID
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Creates the 1553 record only while the MILSTD1553 table is empty. A bus controller or RT
    ''' emulator flag first adds its own transmission definition, and that ID, or -1 without the
    ''' flag, is stored in the shared field and written to the new row. When a 1553 row already
    ''' exists nothing is added and 0, the default of data, is returned.
    ''' </summary>
    Public Function Add_MILSTD1553(ByVal BusController As Boolean, ByVal RTEmulator As Boolean, ByVal BusMonitor As Boolean, ByVal Amplitude As Decimal) As Int64

        Dim data As Int64

        If m_DataAccess.GetRowCount(TABLENAME.MILSTD1553, "") = 0 Then

            If BusController Then
                m_MILSTD1553TransmissionDefID = m_DataAccess.Add_TransmissionDef(m_PackageID, "MIL-STD 1553 Bus Controller")
            Else
                m_MILSTD1553TransmissionDefID = -1
            End If

            If RTEmulator Then
                m_MILSTD1553RTemDefID = m_DataAccess.Add_TransmissionDef(m_PackageID, "MIL-STD 1553 RT Emulator")
            Else
                m_MILSTD1553RTemDefID = -1
            End If

            m_MILSTD1553ID = m_DataAccess.Add_MILSTD1553(m_PackageID, BusController, RTEmulator, BusMonitor, Amplitude, m_MILSTD1553TransmissionDefID, m_MILSTD1553RTemDefID, 0)
            data = m_MILSTD1553ID
            ErrorCheck(data, DATAACCESSMETHOD.Add, "MILSTD1553", data, False, -1)
        End If

        Return data
    End Function

    ''' <summary>
    ''' Brings the two transmission definitions in line with the flags before the row is updated: a
    ''' definition whose flag is now off is deleted and its field reset to -1, and one whose flag is
    ''' on while its field is -1 is added. Example: BusController True with
    ''' m_MILSTD1553TransmissionDefID already 12 keeps 12, while -1 gets a new definition whose ID
    ''' is written to the row.
    ''' </summary>
    Public Function Update_MILSTD1553(ByVal BusController As Boolean, ByVal RTEmulator As Boolean, ByVal BusMonitor As Boolean, ByVal Amplitude As Decimal) As Int64

        Dim data As Int64

        If Not BusController And m_MILSTD1553TransmissionDefID <> -1 Then
            m_DataAccess.DeleteRow(TABLENAME.TRANSMISSIONDEF, m_MILSTD1553TransmissionDefID)
            m_MILSTD1553TransmissionDefID = -1
        End If

        If BusController And m_MILSTD1553TransmissionDefID = -1 Then
            m_MILSTD1553TransmissionDefID = m_DataAccess.Add_TransmissionDef(m_PackageID, "MIL-STD 1553 Bus Controller")
        End If

        If Not RTEmulator And m_MILSTD1553RTemDefID <> -1 Then
            m_DataAccess.DeleteRow(TABLENAME.TRANSMISSIONDEF, m_MILSTD1553RTemDefID)
            m_MILSTD1553RTemDefID = -1
        End If

        If RTEmulator And m_MILSTD1553RTemDefID = -1 Then
            m_MILSTD1553RTemDefID = m_DataAccess.Add_TransmissionDef(m_PackageID, "MIL-STD 1553 RT Emulator")
        End If

        data = m_DataAccess.Update_MILSTD1553(m_MILSTD1553ID, m_PackageID, BusController, RTEmulator, BusMonitor, Amplitude, m_MILSTD1553TransmissionDefID, m_MILSTD1553RTemDefID)
        ErrorCheck(data, DATAACCESSMETHOD.Update, "MILSTD1553", m_MILSTD1553ID, False, -1)

        Return data
    End Function
    ''' <summary>
    ''' Deletes the definitions first, resets the cached definition IDs, then deletes the 1553 row;
    ''' m_MILSTD1553ID is cleared only after ErrorCheck has been given the old ID.
    ''' </summary>
    Public Function Delete_MILSTD1553() As Int64

        Dim row As DataRow
        Dim data As Int64

        row = m_DataAccess.GetRow(TABLENAME.MILSTD1553, m_MILSTD1553ID)

        ' The bus controller and RT emulator definitions are taken from the stored row, not from
        ' the cached fields, and each is deleted only when its column is not NULL.
        If Not IsDBNull(row("TransmissionDefID")) Then
            m_DataAccess.DeleteRow(TABLENAME.TRANSMISSIONDEF, CLng(row("TransmissionDefID")))
        End If
        If Not IsDBNull(row("RTemDefID")) Then
            m_DataAccess.DeleteRow(TABLENAME.TRANSMISSIONDEF, CLng(row("RTemDefID")))
        End If

        m_MILSTD1553TransmissionDefID = -1
        m_MILSTD1553RTemDefID = -1

        data = m_DataAccess.DeleteRow(TABLENAME.MILSTD1553, m_MILSTD1553ID)
        ErrorCheck(data, DATAACCESSMETHOD.Delete, "MILSTD1553", m_MILSTD1553ID, False, -1)
        m_MILSTD1553ID = -1

        Return data
    End Function

#End Region

End Class
