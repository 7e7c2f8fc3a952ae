' Edits channels, labels, 1553 RTs and messages through m_DataAccess, and keeps the rows that
' depend on them in step. Each Add or Update first runs a private Check_ function that scans
' sibling rows and skips the row being edited by its ID. A failed check sets m_ErrorText and
' returns -1 before anything is written. After the write, the change is cascaded to transmission
' definitions, label receive rows, RTem RTs and transmit items, and the result goes to ErrorCheck
' together with a ForceModify flag. Throughout, -1 stands for "no row" in ID parameters and ID
' columns, and the A717 paths clear m_EventsEnabled around their bulk transmit-item updates.
Partial Public Class Package

#Region " Channel Methods "

    ''' <summary>
    ''' Returns the ID from m_DataAccess.Update_Channel, or -1 with m_ErrorText set when the new
    ''' transmit speed fails Check_A429TransDefTransSpeed. That check runs before any row is
    ''' touched, so a refusal leaves the channel and its transmission definition unchanged.
    ''' </summary>
    Public Function Update_Channel(ByVal ID As Long, ByVal Name As String, ByVal Flow As String, ByVal FlowSpeed As String, ByVal TransSpeed As Decimal, ByVal Amplitude As Decimal, ByVal Comment As String, ByVal ChannelType As String, ByVal Extended As String) As Long
        Dim Row As DataRow = m_DataAccess.GetRow(TABLENAME.CHANNEL, ID)

        Dim ForceModify As Boolean

        Dim CurrentTransmissionDefID As Long
        ' A missing channel row and a null TransmissionDefID both map to -1, which means the
        ' channel has no transmission definition yet.
        If Row Is Nothing Then
            CurrentTransmissionDefID = -1
        ElseIf IsDBNull(Row("TransmissionDefID")) Then
            CurrentTransmissionDefID = -1
        Else
            CurrentTransmissionDefID = CLng(Row("TransmissionDefID"))
        End If

        ' The speed check is only needed when a definition already exists; a channel without one
        ' has no set or transmit items that a new speed could invalidate.
        If CurrentTransmissionDefID <> -1 Then
            If Me.Check_A429TransDefTransSpeed(CurrentTransmissionDefID, CDbl(TransSpeed)) = False Then
                m_ErrorText = "Your changes to the Tx Channel properties (Transmit Speed) cannot be made as this would invalidate your current set and transmit item definitions. Please review your Transmit Definitions..."
                Return -1
            End If
        End If

        ' A change of Flow compared with the stored row sets ForceModify, which ErrorCheck
        ' receives further down.
        If Not Row Is Nothing AndAlso Flow <> Row("Flow") Then ForceModify = True

        ' An Rx channel keeps no transmission definition, so the existing one is deleted and -1 is
        ' what gets stored on the channel.
        If Flow = "Rx" Then
            m_DataAccess.DeleteRow(TABLENAME.TRANSMISSIONDEF, CurrentTransmissionDefID)
            CurrentTransmissionDefID = -1
        ElseIf CurrentTransmissionDefID = -1 Then
            Dim Is717 As Boolean = False

            Dim ARINC429Row As DataRow = Me.GetARINC429
            ' A null IsA717 counts as false, so such a package is treated as ARINC 429.
            If Not IsDBNull(ARINC429Row("IsA717")) AndAlso ARINC429Row("IsA717") = True Then
                Is717 = True
            End If

            If Is717 = True Then
                CurrentTransmissionDefID = m_DataAccess.Add_TransmissionDef(m_PackageID, "ARINC 717 " & Name & " Transmitter")
            Else
                CurrentTransmissionDefID = m_DataAccess.Add_TransmissionDef(m_PackageID, "ARINC 429 " & Name & " Transmitter")
            End If
        End If

        ' The definition ID chosen above, which may be new or -1, is saved on the channel together
        ' with m_ARINC429ID.
        Dim NewID As Long = m_DataAccess.Update_Channel(ID, m_ARINC429ID, Name, Flow, FlowSpeed, TransSpeed, Amplitude, Comment, ChannelType, CurrentTransmissionDefID, Extended)

        Me.ErrorCheck(NewID, DATAACCESSMETHOD.Update, "Channel", ID, ForceModify, -1)

        Return NewID
    End Function
    ''' <summary>
    ''' The channel row is read first so its TransmissionDefID is still available; that definition
    ''' is deleted before the channel row itself.
    ''' </summary>
    Public Function Delete_Channel(ByVal ChannelID As Long) As Long
        Dim Row As DataRow = m_DataAccess.GetRow(TABLENAME.CHANNEL, ChannelID)

        If IsDBNull(Row("TransmissionDefID")) = False Then
            m_DataAccess.DeleteRow(TABLENAME.TRANSMISSIONDEF, CType(Row("TransmissionDefID"), Long))
        End If

        Dim AffectedRows As Long = m_DataAccess.DeleteRow(TABLENAME.CHANNEL, ChannelID)

        ' Deletes always pass ForceModify as True to ErrorCheck.
        Me.ErrorCheck(AffectedRows, DATAACCESSMETHOD.Delete, "Channel", -1, True, -1)

        Return AffectedRows
    End Function

#End Region
#Region " Label Methods "

    ''' <summary>
    ''' Returns False if another label on the channel already uses this Octal string. ID defaults to
    ''' -1, so when adding, every match counts. When updating, the label's own row is skipped: with
    ''' label 7 at "203", Update with ID 7 and "203" passes, but Add with "203" fails.
    ''' </summary>
    Private Function Check_LabelOctal(ByVal ChannelID As Long, ByVal Octal As String, Optional ByVal ID As Long = -1) As Boolean
        Dim Rows As DataRow() = m_DataAccess.GetChildRows(TABLENAME.CHANNEL, TABLENAME.LABEL, ChannelID, "")

        For Each Row As DataRow In Rows
            If Row.Item("Octal") = Octal And Row.Item("ID") <> ID Then Return False
        Next

        Return True
    End Function
    ''' <summary>
    ''' Returns True only if no RT row has this RTNumber. The check covers the whole RT table, with
    ''' no filter on m_MILSTD1553ID. When RTID is given, that row is excluded through the ID
    ''' &lt;&gt; RTID filter, so an RT may keep its own number.
    ''' </summary>
    Private Function Check_RTNumber(ByVal RTNumber As Long, Optional ByVal RTID As Long = -1) As Boolean
        Dim Rows As DataRow()
        If RTID = -1 Then
            Rows = m_DataAccess.GetRows(TABLENAME.RT, "RTNumber = " & RTNumber, "")
        Else
            Rows = m_DataAccess.GetRows(TABLENAME.RT, "RTNumber = " & RTNumber & " AND ID <> " & RTID, "")
        End If

        If Rows.Length > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' RT number 31 is refused before any lookup. Update_RT deletes RTem RTs whose RT becomes 31,
    ''' which matches this rule.
    ''' </summary>
    Private Function Check_RTemRTNumber(ByVal TransmissionDefID As Long, ByVal RTNumber As Integer, Optional ByVal RTemRTID As Long = -1) As Boolean
        If RTNumber = 31 Then Return False

        Dim RTemRTRow, RTRow As DataRow
        ' Each RTem RT under the transmission definition is resolved to its RT row, and the RT
        ' numbers are compared. The RTem RT being edited is skipped through RTemRTID.
        Dim Rows As DataRow() = m_DataAccess.GetChildRows(TABLENAME.TRANSMISSIONDEF, TABLENAME.RTEMRT, TransmissionDefID, "")
        Dim ExistingRTNumber As Integer

        For Each RTemRTRow In Rows
            If RTemRTRow("ID") <> RTemRTID Then
                RTRow = m_DataAccess.GetRow(TABLENAME.RT, CLng(RTemRTRow("RTID")))
                ExistingRTNumber = CInt(RTRow("RTNumber"))
                If ExistingRTNumber = RTNumber Then Return False
            End If
        Next

        Return True
    End Function
    ''' <summary>
    ''' Works like Check_RTemRTNumber one level down: each transmit item in the RTem set is resolved
    ''' to its message, and a clash is a matching SubAddress. The item being edited is excluded by
    ''' its ID.
    ''' </summary>
    Private Function Check_RTemSubaddress(ByVal RTemSetID As Long, ByVal Subaddress As Integer, Optional ByVal RTemTransmitItemID As Long = -1) As Boolean
        Dim RTemTransmitItemRow, MsgRow As DataRow
        Dim Rows As DataRow() = m_DataAccess.GetChildRows(TABLENAME.RTEMSET, TABLENAME.RTEMTRANSMITITEM, RTemSetID, "")
        Dim ExistingSubAddress As Integer

        For Each RTemTransmitItemRow In Rows
            If RTemTransmitItemRow("ID") <> RTemTransmitItemID Then
                MsgRow = m_DataAccess.GetRow(TABLENAME.MESSAGE, CLng(RTemTransmitItemRow("MsgID")))
                ExistingSubAddress = CInt(MsgRow("SubAddress"))
                If ExistingSubAddress = Subaddress Then Return False
            End If
        Next

        Return True
    End Function
    ''' <summary>
    ''' A clash needs both the same SubAddress and the same Flow on the same RT. For example,
    ''' subaddress 5 may exist once as Rx and once as Tx.
    ''' </summary>
    Private Function Check_SubAddress(ByVal SubAddress As Long, ByVal RTID As Long, ByVal Flow As String, Optional ByVal ID As Long = -1) As Boolean
        Dim Rows As DataRow() = m_DataAccess.GetChildRows(TABLENAME.RT, TABLENAME.MESSAGE, RTID, "")

        For Each Row As DataRow In Rows
            If Row.Item("SubAddress") = SubAddress And Row.Item("Flow") = Flow And Row.Item("ID") <> ID Then Return False
        Next

        Return True
    End Function
    ''' <summary>
    ''' Returns False if the word, or for a double word the pair Index and Index + 1, overlaps an
    ''' existing word in the message. The word whose ID is passed is ignored.
    ''' </summary>
    Private Function Check_WordIndex(ByVal WordIndex As Long, ByVal MessageID As Long, ByVal DoubleWord As Boolean, Optional ByVal ID As Long = -1) As Boolean
        Dim Rows As DataRow() = m_DataAccess.GetChildRows(TABLENAME.MESSAGE, TABLENAME.WORD, MessageID, "")
        Dim ExistingDoubleWord As Boolean

        ' Index 31 leaves no room for a double word's second half, whatever else the message holds.
        If DoubleWord And WordIndex = 31 Then Return False

        ' A Nothing result from GetChildRows is treated as a message with no words, so only the
        ' index-31 rule can refuse.
        If Not Rows Is Nothing Then
            For Each Row As DataRow In Rows
                ' A null DoubleWord counts as a single word and occupies only its own index.
                If IsDBNull(Row("DoubleWord")) = True Then
                    ExistingDoubleWord = False
                Else
                    ExistingDoubleWord = CBool(Row("DoubleWord"))
                End If

                ' A double word takes Index and Index + 1, so a clash is the same index, the slot
                ' right after an existing double word, or, when adding a double word, the slot
                ' just before an existing word. Example: an existing double word at 4 blocks 4 and
                ' 5, and a new double word at 3 is refused because it would reach 4.
                If (Row.Item("Index") = WordIndex _
                    Or (ExistingDoubleWord And (Row.Item("Index") + 1) = WordIndex) _
                    Or (DoubleWord = True And (WordIndex + 1) = Row.Item("Index"))) _
                    And Row.Item("ID") <> ID Then _
                        Return False
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns the new label ID, or -1 when the octal is already used on the channel or the channel
    ''' already holds 256 labels. A duplicate octal returns before ErrorCheck. The 256-label limit
    ''' still goes through ErrorCheck with -1.
    ''' </summary>
    Public Function Add_Label(ByVal ChannelID As Long, ByVal Name As String, ByVal Octal As String, ByVal EquipID As Long, ByVal SDISpecified As Boolean, ByVal SSM As String, ByVal Comment As String, ByVal Name00 As String, ByVal Name01 As String, ByVal Name10 As String, ByVal Name11 As String, ByVal Logged As Boolean) As Long
        If Check_LabelOctal(ChannelID, Octal) = False Then
            m_ErrorText = "Creating this Label would cause duplicate Label definitions (" & Octal & "). This Label will not be created."

            Return -1
        End If

        Dim NewID As Long
        If m_DataAccess.GetChildRowCount(TABLENAME.CHANNEL, TABLENAME.LABEL, ChannelID) < 256 Then
            NewID = m_DataAccess.Add_Label(ChannelID, Name, Octal, EquipID, SDISpecified, SSM, Comment, Name00, Name01, Name10, Name11, Logged)
        Else
            NewID = -1
        End If

        ' In an A717 package, adding octal "001" on a Tx channel fills every unassigned transmit
        ' item under that channel's transmission definition with the new label.
        If Me.IsA717 And Octal = "001" Then
            Dim ChannelRow As DataRow = m_DataAccess.GetRow(TABLENAME.CHANNEL, ChannelID)
            If ChannelRow("Flow") = "Tx" Then
                ' m_EventsEnabled is cleared for the whole walk over timing sets, minor cycles and
                ' transmit items, and is set again only after all timing sets are done.
                m_EventsEnabled = False

                Dim TimingSetRows As DataRow() = m_DataAccess.GetChildRows([Global].TABLENAME.TRANSMISSIONDEF, [Global].TABLENAME.TIMINGSET, CLng(ChannelRow("TransmissionDefID")), "")
                Dim MinorCycleRows As DataRow()
                Dim TransmitItemRows As DataRow()
                Dim MinorCycleRow, TransmitItemRow, TimingSetRow As DataRow

                For Each TimingSetRow In TimingSetRows
                    MinorCycleRows = m_DataAccess.GetChildRows([Global].TABLENAME.TIMINGSET, [Global].TABLENAME.MINORCYCLE, CLng(TimingSetRow("ID")), "")
                    For Each MinorCycleRow In MinorCycleRows
                        TransmitItemRows = m_DataAccess.GetChildRows([Global].TABLENAME.MINORCYCLE, [Global].TABLENAME.TRANSMITITEM, CLng(MinorCycleRow("ID")), "")
                        For Each TransmitItemRow In TransmitItemRows
                            ' A null or -1 LabelID marks an unassigned transmit item. Items that
                            ' already carry a label are left alone.
                            If IsDBNull(TransmitItemRow("LabelID")) = True OrElse TransmitItemRow("LabelID") = -1 Then
                                ' SDI and SSM are passed as empty strings. Parity comes from the
                                ' timing set, not from the item.
                                Me.Update_TransmitItem(CLng(TransmitItemRow("ID")), CLng(TimingSetRow("ID")), CLng(MinorCycleRow("ID")), CStr(TransmitItemRow("Comment")), "", "", NewID, -1, -1, CInt(TransmitItemRow("WordCount")), CStr(TransmitItemRow("Bus")), CStr(TimingSetRow("Parity")))
                            End If
                        Next
                    Next

                    ' One Data_Changed is raised for each timing set, once all of its minor cycles
                    ' have been processed.
                    RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, TABLENAME.TIMINGSET, CLng(TimingSetRow("ID")), True, -1)
                Next

                m_EventsEnabled = True
            End If
        End If

        Me.ErrorCheck(NewID, DATAACCESSMETHOD.Add, "Label", NewID, False, -1)

        Return NewID
    End Function
    ''' <summary>
    ''' Returns the ID from m_DataAccess.Update_Label, or -1 on a duplicate octal. Receive rows are
    ''' reconciled with SDISpecified before the label row is written, and transmit items that use
    ''' the label are updated after it.
    ''' </summary>
    Public Function Update_Label(ByVal ID As Long, ByVal ChannelID As Long, ByVal Name As String, ByVal Octal As String, ByVal EquipID As Long, ByVal SDISpecified As Boolean, ByVal SSM As String, ByVal Comment As String, ByVal Name00 As String, ByVal Name01 As String, ByVal Name10 As String, ByVal Name11 As String, ByVal Logged As Boolean) As Long
        Dim Row, LabelDIReceiveRow, LabelDataItemRow As DataRow
        Dim LabelDataItemRows, LabelDIReceiveRows As DataRow()
        ' ReceiveRowsChanged records that receive rows were added or removed.
        Dim ForceModify As Boolean = False

        If Me.Check_LabelOctal(ChannelID, Octal, ID) = False Then
            m_ErrorText = "Updating this Label's Octal value would cause duplicate Label definitions (" & Octal & "). This Label will not be updated."
            Return -1
        End If

        Dim ReceiveRowsChanged As Boolean = False
        LabelDataItemRows = m_DataAccess.GetChildRows(TABLENAME.LABEL, TABLENAME.LABELDATAITEM, ID, "")

        If SDISpecified = True Then
            For Each LabelDataItemRow In LabelDataItemRows
                LabelDIReceiveRows = m_DataAccess.GetChildRows(TABLENAME.LABELDATAITEM, TABLENAME.LABELDIRECEIVE, CLng(LabelDataItemRow("ID")), "")
                ' Only data items with exactly one receive row are expanded. Four rows are added
                ' for SDI 00, 01, 10 and 11, so one row becomes five. Items with any other count
                ' are left as they are, which keeps repeated updates from adding the rows twice.
                If LabelDIReceiveRows.Length = 1 Then
                    For Each LabelDIReceiveRow In LabelDIReceiveRows
                        m_DataAccess.Add_LabelDIReceive(CLng(LabelDataItemRow("ID")), "00", "")
                        m_DataAccess.Add_LabelDIReceive(CLng(LabelDataItemRow("ID")), "01", "")
                        m_DataAccess.Add_LabelDIReceive(CLng(LabelDataItemRow("ID")), "10", "")
                        m_DataAccess.Add_LabelDIReceive(CLng(LabelDataItemRow("ID")), "11", "")
                        ReceiveRowsChanged = True
                        ForceModify = True
                    Next
                End If
            Next
        Else
            For Each LabelDataItemRow In LabelDataItemRows
                LabelDIReceiveRows = m_DataAccess.GetChildRows(TABLENAME.LABELDATAITEM, TABLENAME.LABELDIRECEIVE, CLng(LabelDataItemRow("ID")), "")
                ' When SDI is no longer specified, each receive row with a non-empty SDI is
                ' deleted, leaving the SDI-less row.
                For Each LabelDIReceiveRow In LabelDIReceiveRows
                    If LabelDIReceiveRow("SDI") <> "" Then
                        m_DataAccess.DeleteRow(TABLENAME.LABELDIRECEIVE, CLng(LabelDIReceiveRow("ID")))
                        ReceiveRowsChanged = True
                        ForceModify = True
                    End If
                Next
            Next
        End If

        ' The stored names are read before m_DataAccess.Update_Label overwrites them. A change in
        ' any of the four SDI names is enough to set ForceModify.
        If Not ReceiveRowsChanged Then
            Row = m_DataAccess.GetRow(TABLENAME.LABEL, ID)
            If Name00 <> Row("Name00") Or Name01 <> Row("Name01") Or Name10 <> Row("Name10") Or Name11 <> Row("Name11") Then ForceModify = True
        End If

        Dim NewID As Long = m_DataAccess.Update_Label(ID, ChannelID, Name, Octal, EquipID, SDISpecified, SSM, Comment, Name00, Name01, Name10, Name11, Logged)

        ' If receive rows changed, transmit items that use the label are deleted. Otherwise each
        ' item only gets its Name rebuilt from its Index and SDI, because the label's name or
        ' octal may have changed.
        Dim Rows As DataRow() = Me.GetRows([Global].TABLENAME.TRANSMITITEM, "LabelID = " & ID, "")
        For Each Row In Rows
            If ReceiveRowsChanged Then
                Me.Delete_TransmitItem(CLng(Row("ID")))
            Else
                m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Name", Row("ID"), Me.GetTransmitItemName(CLng(Row("Index")), CStr(Row("SDI")), ID, -1, -1, 0, MODE_CODES.DYNAMIC_BUS_CONTROL))
            End If
        Next

        Me.ErrorCheck(NewID, DATAACCESSMETHOD.Update, "Label", ID, ForceModify, -1)

        Return NewID
    End Function
    ''' <summary>
    ''' Returns the number of label rows deleted. Transmit items that use the label are handled
    ''' first: in A717 packages they are kept but detached, and otherwise they are deleted.
    ''' </summary>
    Public Function Delete_Label(ByVal ID As Long) As Long
        Dim AffectedRows As Long

        Dim Row As DataRow
        Dim Rows As DataRow() = m_DataAccess.GetRows(TABLENAME.TRANSMITITEM, "LabelID = " & ID, "")

        If Me.IsA717 Then
            '  When deleting a Tx minor cycle without MA1 & MA2, we can get stuck in compile loops
            '  if there are more than 30 TIs in the MC associated with that TI.
            Dim ParentTimingSetID, ParentMinorCycleID, ParentTransmitItemID As Long
            ' With more than 30 items, events are switched off and the parent IDs of the first
            ' item are kept. A single Data_Changed can then be raised once the loop ends.
            If Rows.Length > 30 Then
                m_EventsEnabled = False
                ParentTransmitItemID = CLng(m_DataAccess.GetParentRow(TABLENAME.TRANSMITITEM, CLng(Rows(0)("ID")))("ID"))
                ParentMinorCycleID = CLng(m_DataAccess.GetParentRow(TABLENAME.MINORCYCLE, ParentTransmitItemID)("ID"))
                ParentTimingSetID = CLng(m_DataAccess.GetParentRow(TABLENAME.TIMINGSET, ParentMinorCycleID)("ID"))
            End If

            For Each Row In Rows
                ParentTransmitItemID = CLng(m_DataAccess.GetParentRow(TABLENAME.TRANSMITITEM, CLng(Row("ID")))("ID"))
                ParentMinorCycleID = CLng(m_DataAccess.GetParentRow(TABLENAME.MINORCYCLE, ParentTransmitItemID)("ID"))
                ' Passing -1 as the label ID detaches the item. Comment, SDI, SSM, WordCount, Bus
                ' and Parity are copied from its current row.
                Me.Update_TransmitItem(CLng(Row("ID")), ParentMinorCycleID, ParentTransmitItemID, CStr(Row("Comment")), CStr(Row("SDI")), CStr(Row("SSM")), -1, -1, -1, CInt(Row("WordCount")), CStr(Row("Bus")), CStr(Row("Parity")))
            Next

            If Rows.Length > 30 Then
                m_EventsEnabled = True
                '  No need to recompile the data stream, but timing set parity needs updating.
                RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, [Global].TABLENAME.TRANSMISSIONDEF, ParentTimingSetID, True, -1)
            End If
        Else
            For Each Row In Rows
                Me.Delete_TransmitItem(CLng(Row("ID")))
            Next
        End If

        ' The label row is deleted only after every transmit item that referenced it has been
        ' updated or deleted.
        AffectedRows = m_DataAccess.DeleteRow(TABLENAME.LABEL, ID)

        Me.ErrorCheck(AffectedRows, DATAACCESSMETHOD.Delete, "Label", ID, False, -1)

        Return AffectedRows
    End Function
#End Region
#Region " RT Methods "

    ''' <summary>
    ''' Returns the new RT ID, or -1 for a duplicate RTNumber (with m_ErrorText set). It also
    ''' returns -1 when the RT table already holds 32 rows; that count is over the whole table, not
    ''' just m_MILSTD1553ID.
    ''' </summary>
    Public Function Add_RT(ByVal Name As String, ByVal Comment As String, ByVal RTNumber As Integer) As Long
        If Me.Check_RTNumber(RTNumber) = False Then
            m_ErrorText = "Creating this RT would cause a duplication in the RT Numbers defined (" & RTNumber & "). This RT will not be created."

            Return -1
        End If

        Dim NewID As Long
        If m_DataAccess.GetRowCount(TABLENAME.RT, "") < 32 Then
            NewID = m_DataAccess.Add_RT(m_MILSTD1553ID, Name, Comment, RTNumber)
        Else
            NewID = -1
        End If

        Me.ErrorCheck(NewID, DATAACCESSMETHOD.Add, "RT", NewID, False, -1)

        Return NewID
    End Function
    ''' <summary>
    ''' Returns the ID from m_DataAccess.Update_RT, or -1 if another RT already has RTNumber. The RT
    ''' row is written before its RTem RTs and transmit items are brought in line.
    ''' </summary>
    Public Function Update_RT(ByVal ID As Long, ByVal Name As String, ByVal Comment As String, ByVal RTNumber As Integer) As Long
        Dim RTemRTRow, MsgRow, TransmitItemRow As DataRow
        Dim Rows, MsgRows, TransmitItemRows As DataRow()
        Dim SourceID, DestID As Long

        If Me.Check_RTNumber(RTNumber, ID) = False Then
            m_ErrorText = "Updating this RT would cause a duplication in the RT Numbers defined (" & RTNumber & "). This RT will not be modified."
            Return -1
        End If

        Dim NewID As Long = m_DataAccess.Update_RT(ID, m_MILSTD1553ID, Name, Comment, RTNumber)

        'Update the RTemRT Descriptions.
        Rows = m_DataAccess.GetRows(TABLENAME.RTEMRT, "RTID = " & ID, "")
        For Each RTemRTRow In Rows

            ' An RT moved to number 31 cannot be emulated (see Check_RTemRTNumber), so its RTem
            ' RTs are deleted. For any other number they take the RT's new Name.
            If RTNumber = 31 Then
                Me.Delete_RTemRT(CLng(RTemRTRow("ID")))
            Else
                m_DataAccess.UpdateSingleField(TABLENAME.RTEMRT, "Name", RTemRTRow("ID"), Name)
            End If
        Next

        'Update the Name's of the transmit items associated with the Message if required.
        MsgRows = m_DataAccess.GetChildRows(TABLENAME.RT, TABLENAME.MESSAGE, ID, "")
        For Each MsgRow In MsgRows
            ' Transmit items that use any of this RT's messages as source or destination are
            ' renamed. A null MsgSourceID or MsgDestinationID is passed to GetTransmitItemName as
            ' -1.
            TransmitItemRows = m_DataAccess.GetRows(TABLENAME.TRANSMITITEM, "MsgSourceID = " & MsgRow("ID") & " OR MsgDestinationID = " & MsgRow("ID"), "")
            For Each TransmitItemRow In TransmitItemRows
                If IsDBNull(TransmitItemRow("MsgSourceID")) = True Then
                    SourceID = -1
                Else
                    SourceID = CType(TransmitItemRow("MsgSourceID"), Long)
                End If

                If IsDBNull(TransmitItemRow("MsgDestinationID")) = True Then
                    DestID = -1
                Else
                    DestID = CType(TransmitItemRow("MsgDestinationID"), Long)
                End If

                m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Name", TransmitItemRow("ID"), Me.GetTransmitItemName(CLng(TransmitItemRow("Index")), "", -1, SourceID, DestID, CInt(TransmitItemRow("WordCount")), MODE_CODES.DYNAMIC_BUS_CONTROL))
            Next
        Next

        Me.ErrorCheck(NewID, DATAACCESSMETHOD.Update, "RT", ID, False, -1)

        Return NewID
    End Function
    ''' <summary>
    ''' Returns the number of RT rows deleted. The RTem RTs for this RT and the transmit items that
    ''' use its messages are deleted first, then the RT row.
    ''' </summary>
    Public Function Delete_RT(ByVal ID As Long) As Long
        Dim Row, MsgRow, TransmitItemRow As DataRow
        Dim Rows, MsgRows, TransmitItemRows As DataRow()

        Rows = m_DataAccess.GetRows(TABLENAME.RTEMRT, "RTID = " & ID, "")
        For Each Row In Rows
            Me.Delete_RTemRT(CLng(Row("ID")))
        Next

        MsgRows = m_DataAccess.GetChildRows(TABLENAME.RT, TABLENAME.MESSAGE, ID, "")
        For Each MsgRow In MsgRows
            TransmitItemRows = m_DataAccess.GetRows(TABLENAME.TRANSMITITEM, "MsgSourceID = " & MsgRow("ID") & " OR MsgDestinationID = " & MsgRow("ID"), "")
            For Each TransmitItemRow In TransmitItemRows
                Me.Delete_TransmitItem(CLng(TransmitItemRow("ID")))
            Next
        Next

        Dim AffectedRows As Long = m_DataAccess.DeleteRow(TABLENAME.RT, ID)

        Me.ErrorCheck(AffectedRows, DATAACCESSMETHOD.Delete, "RT", ID, False, -1)

        Return AffectedRows
    End Function

#End Region
#Region " Message Methods "

    ''' <summary>
    ''' Returns the new message ID, or -1 when SubAddress and Flow are already used on the RT. It
    ''' also returns -1 when the RT already has 64 messages, a count that covers both flows
    ''' together.
    ''' </summary>
    Public Function Add_Message(ByVal RTID As Long, ByVal Name As String, ByVal Flow As String, ByVal Comment As String, ByVal SubAddress As Integer, ByVal Logged As Boolean) As Long
        If Me.Check_SubAddress(SubAddress, RTID, Flow) = False Then
            m_ErrorText = "Creating this Message would cause a duplication in the Sub Addresses defined (" & SubAddress & "). This Message will not be created."

            Return -1
        End If

        Dim NewID As Long
        If m_DataAccess.GetChildRowCount(TABLENAME.RT, TABLENAME.MESSAGE, RTID) < 64 Then
            NewID = m_DataAccess.Add_Message(RTID, Name, Flow, Comment, SubAddress, Logged)
        Else
            NewID = -1
        End If

        Me.ErrorCheck(NewID, DATAACCESSMETHOD.Add, "Message", NewID, False, -1)

        Return NewID
    End Function


#End Region
End Class
