' Edits existing package entities in the database through m_DataAccess and keeps dependent rows
' consistent. Renaming writes the new name, then rewrites the names that are built from it, such
' as transmit items built from a label or message and RTEM rows that mirror an RT or message. It
' then raises Data_Changed for the renamed entity. Index changes go through ShiftIndex before the
' new index is stored. Reparenting picks the parent table for each entity type and first checks
' for duplicate label octals or word indexes. For transmit items, it replaces the row with a copy
' under the new minor cycle.
Partial Public Class Package

#Region " Update Functions "
#Region " UpdateEntity Functions "
    ''' <summary>
    ''' Returns whatever UpdateSingleField returns for the Name write. The cascades below run
    ''' afterwards, and their results are not checked.
    ''' </summary>
    Public Function UpdateEntityName(ByVal Table As TABLENAME, ByVal ID As Long, ByVal Name As String) As Long
        Dim TempRows() As DataRow
        Dim TempRow As DataRow
        Dim SourceID As Long
        Dim DestID As Long

        UpdateEntityName = m_DataAccess.UpdateSingleField(Table, "Name", ID, Name)

        Select Case Table
            Case TABLENAME.PACKAGE
                ' Keeps the cached package name in step with the stored one.
                m_PackageName = Name
            Case TABLENAME.LABEL
                'Name of the Transmit Item depends on the Name of the associated Label
                TempRows = GetRows(TABLENAME.TRANSMITITEM, "LabelID = " & ID, "")
                For Each TempRow In TempRows
                    ' Label-based names are built from the item's Index and SDI plus this label's
                    ' ID. Message source and destination are passed as -1, and word count as 0.
                    m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Name", CLng(TempRow("ID")), GetTransmitItemName(CLng(TempRow("Index")), _
                                                                                                                           CStr(TempRow("SDI")), _
                                                                                                                           ID, _
                                                                                                                           -1, -1, 0, MODE_CODES.DYNAMIC_BUS_CONTROL))
                Next
            Case TABLENAME.MESSAGE
                'Name of the Transmit Item depends on the Name of the associated Message
                TempRows = GetRows(TABLENAME.TRANSMITITEM, "MsgSourceID = " & ID & " OR MsgDestinationID = " & ID, "")
                For Each TempRow In TempRows
                    ' A null message reference is passed as -1. An item that uses this message
                    ' only as destination still gets its name rebuilt, with -1 as its source.
                    If IsDBNull(TempRow("MsgSourceID")) Then
                        SourceID = -1
                    Else
                        SourceID = CLng(TempRow("MsgSourceID"))
                    End If
                    If IsDBNull(TempRow("MsgDestinationID")) Then
                        DestID = -1
                    Else
                        DestID = CLng(TempRow("MsgDestinationID"))
                    End If
                    ' Message-based names pass -1 for index and label and an empty SDI. Only the
                    ' message IDs and WordCount feed the name.
                    m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Name", CLng(TempRow("ID")), GetTransmitItemName(-1, "", -1, SourceID, DestID, CInt(TempRow("WordCount")), MODE_CODES.DYNAMIC_BUS_CONTROL))
                Next
                'Name of the RTEMTransmitItem depends on the Name of the associated Message
                TempRows = GetRows(TABLENAME.RTEMTRANSMITITEM, "MsgID = " & ID, "")
                For Each TempRow In TempRows
                    ' The message name is read back from the Message table after the write above,
                    ' so it is already the new Name.
                    m_DataAccess.UpdateSingleField(TABLENAME.RTEMTRANSMITITEM, "Name", CLng(TempRow("ID")), CStr(m_DataAccess.GetRow(TABLENAME.MESSAGE, CLng(TempRow("MsgID")))("Name")))
                Next
            Case TABLENAME.RT
                'Name of the RTEMRT depends on the Name of the associated RT
                TempRows = GetRows(TABLENAME.RTEMRT, "RTID = " & ID, "")
                For Each TempRow In TempRows
                    ' RTEM RT rows take the new name directly rather than deriving it.
                    m_DataAccess.UpdateSingleField(TABLENAME.RTEMRT, "Name", CLng(TempRow("ID")), Name)
                Next
                'Names of the Transmit Items associated with this RT's Messages depend on this RT's Name
                For Each TempRow In m_DataAccess.GetChildRows(TABLENAME.RT, TABLENAME.MESSAGE, ID, "")
                    For Each TransmitItemRow As DataRow In m_DataAccess.GetRows(TABLENAME.TRANSMITITEM, "MsgSourceID = " & TempRow("ID") & " OR MsgDestinationID = " & TempRow("ID"), "")
                        If IsDBNull(TransmitItemRow("MsgSourceID")) Then
                            SourceID = -1
                        Else
                            SourceID = CLng(TransmitItemRow("MsgSourceID"))
                        End If
                        If IsDBNull(TransmitItemRow("MsgDestinationID")) Then
                            DestID = -1
                        Else
                            DestID = CLng(TransmitItemRow("MsgDestinationID"))
                        End If

                        ' Unlike the message case above, the item's own Index is passed here.
                        m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Name", CLng(TransmitItemRow("ID")), GetTransmitItemName(CLng(TransmitItemRow("Index")), "", -1, SourceID, DestID, CInt(TransmitItemRow("WordCount")), MODE_CODES.DYNAMIC_BUS_CONTROL))
                    Next
                Next


        End Select

        ' Raised once, for the renamed entity only. The dependent rows rewritten above raise no
        ' events of their own.
        RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, Table, ID, False, -1)
    End Function
#End Region
#Region " UpdateEntityIndex Functions "
    ''' <summary>
    ''' ShiftIndex is called first with the target index and direction. Index is written only when
    ''' it returns True; otherwise nothing is assigned and the function returns 0.
    ''' </summary>
    Public Function UpdateEntityIndex(ByVal Table As TABLENAME, ByVal ID As Long, ByVal Index As Integer, ByVal MoveUp As Boolean) As Integer
        If ShiftIndex(Table, Index, ID, MoveUp) Then
            ' UpdateSingleField takes the value as a string, and its result is converted back to
            ' Integer.
            UpdateEntityIndex = CInt(m_DataAccess.UpdateSingleField(Table, "Index", ID, CStr(Index)))
        End If
    End Function
#End Region
#Region " Pageitem Locked Changes without Raising Event "
    ''' <summary>
    ''' Writes the Boolean in its string form ("True" or "False") and raises no Data_Changed event,
    ''' unlike the rename path.
    ''' </summary>
    Public Sub UpdatePageItemLock(ByVal ID As Long, ByVal Locked As Boolean)
        m_DataAccess.UpdateSingleField(TABLENAME.PAGEITEM, "Locked", ID, CStr(Locked))
    End Sub
#End Region
#Region " Entity Parent Changes "
    ''' <summary>
    ''' Returns -1 when a move is refused or fails, with m_ErrorText set by the refusing case.
    ''' Otherwise no value is assigned and the result is 0. NewID is set only in the transmit item
    ''' case, where the row is recreated under a new ID.
    ''' </summary>
    Public Function UpdateParentID(ByVal Table As TABLENAME, ByVal ID As Long, ByVal NewParentID As Long, Optional ByRef NewID As Long = -1) As Long
        Dim Index As Integer
        Dim OctalValue As String
        Dim ParentRow As DataRow
        Dim TempRow As DataRow
        Dim OldPageID As Long
        Dim NewSourceID As Long
        Dim NewDestID As Long
        Dim NewSetID As Long
        Dim NewLabelID As Long
        Dim WordCount As Integer
        Dim DoubleWord As Boolean

        'Move within Entity Item Browser
        Select Case Table
            ' Each case passes the table of the new parent to m_DataAccess.UpdateParentID. The
            ' ordered child tables pass a computed index, and the others pass -1.
            Case TABLENAME.ARINC429
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.PACKAGE, NewParentID, -1)
            Case TABLENAME.CHANNEL
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.ARINC429, NewParentID, -1)
            Case TABLENAME.DISPLAYDEF
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.PACKAGE, NewParentID, -1)
            Case TABLENAME.LABEL
                OctalValue = CStr(m_DataAccess.GetRow(TABLENAME.LABEL, ID)("Octal"))

                ' The label's octal must not already be used in the target channel; nothing is
                ' changed if Check_LabelOctal rejects it.
                If Not Check_LabelOctal(NewParentID, OctalValue, -1) Then
                    m_ErrorText = "Moving this Label would cause duplicate Label definitions (" & OctalValue & "). This Label will not be moved."
                    Return -1
                Else
                    ParentRow = m_DataAccess.GetParentRow(TABLENAME.LABEL, ID)
                    ' Confirmation is needed only when the label leaves a channel whose Flow is
                    ' "Tx" for a different channel.
                    If (ParentRow("Flow") = "Tx") And (NewParentID <> ParentRow("ID")) Then
                        If MsgBox("Moving a Label from a Transmitting Channel to another channel will result in the deletion of any linked Transmit Items. Are you sure you want to do this?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Moving a Transmitting Label") = MsgBoxResult.No Then
                            ' Cancelling leaves m_ErrorText empty, while a duplicate octal sets a
                            ' message. A caller can use this to tell the two -1 results apart.
                            m_ErrorText = ""
                            Return -1
                        Else
                            'Remove Transmit Items Associated with this label
                            For Each TempRow In m_DataAccess.GetRows(TABLENAME.TRANSMITITEM, "LabelID = " & ID, "")
                                ' Linked transmit items are deleted before the label is
                                ' reparented.
                                Delete_TransmitItem(CLng(TempRow("ID")))
                            Next
                        End If
                    End If
                    m_DataAccess.UpdateParentID(Table, ID, TABLENAME.CHANNEL, NewParentID, -1)
                End If
            Case TABLENAME.LABELDATAITEM
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.LABEL, NewParentID, -1)
            Case TABLENAME.MESSAGE
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.RT, NewParentID, -1)
            Case TABLENAME.MILSTD1553
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.PACKAGE, NewParentID, -1)
            Case TABLENAME.MINORCYCLE
                ' get index of dragged item
                Index = CInt(m_DataAccess.GetChildRowCount(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, NewParentID))
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.TIMINGSET, NewParentID, Index)
            Case TABLENAME.PAGE
                ' get index of dragged item
                Index = CInt(m_DataAccess.GetChildRowCount(TABLENAME.PAGEGROUP, TABLENAME.PAGE, NewParentID))
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.PAGEGROUP, NewParentID, Index)
            Case TABLENAME.PAGEGROUP
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.DISPLAYDEF, NewParentID, -1)
            Case TABLENAME.PAGEITEM
                'change PageItem's Parent Page ID
                OldPageID = CLng(m_DataAccess.GetParentRow(TABLENAME.PAGEITEM, ID)("ID"))
                ' store index of dragged item
                Index = CInt(m_DataAccess.GetChildRowCount(TABLENAME.PAGE, TABLENAME.PAGEITEM, NewParentID))
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.PAGE, NewParentID, Index)
                ' Listeners see the move as a removal from the old page followed by an addition to
                ' the new one, each carrying that page's ID as the last argument.
                RaiseEvent Data_Changed(DATAACCESSMETHOD.Delete, TABLENAME.PAGEITEM, ID, False, OldPageID)
                RaiseEvent Data_Changed(DATAACCESSMETHOD.Add, TABLENAME.PAGEITEM, ID, False, NewParentID)
            Case TABLENAME.RT
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.MILSTD1553, NewParentID, -1)
            Case TABLENAME.TIMINGSET
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.TRANSMISSIONDEF, NewParentID, -1)
            Case TABLENAME.TRANSMISSIONDEF
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.PACKAGE, NewParentID, -1)
            Case TABLENAME.TRANSMITITEM
                'Need to copy Transmit Item and then delete the original
                'Avoids possible ID collisions from IDs not being reset before export

                'Get Values from this transmit item
                TempRow = m_DataAccess.GetRow(TABLENAME.TRANSMITITEM, ID)
                ' NewParentID is a minor cycle here, and its parent row supplies the timing set
                ' that Add_TransmitItem needs.
                NewSetID = CLng(m_DataAccess.GetParentRow(TABLENAME.MINORCYCLE, NewParentID)("ID"))
                ' A label-based item keeps its label and gets word count 0. Otherwise its
                ' WordCount is carried over to the copy.
                If IsDBNull(TempRow("LabelID")) Then
                    NewLabelID = -1
                    WordCount = CInt(TempRow("WordCount"))
                Else
                    NewLabelID = CLng(TempRow("LabelID"))
                    WordCount = 0
                End If
                If IsDBNull(TempRow("MsgSourceID")) Then
                    NewSourceID = -1
                Else
                    NewSourceID = CLng(TempRow("MsgSourceID"))
                End If
                If IsDBNull(TempRow("MsgDestinationID")) Then
                    NewDestID = -1
                Else
                    NewDestID = CLng(TempRow("MsgDestinationID"))
                End If

                'add transmit item in new parent
                NewID = Add_TransmitItem(NewSetID, NewParentID, CStr(TempRow("Comment")), CStr(TempRow("SDI")), CStr(TempRow("SSM")), NewLabelID, NewSourceID, NewDestID, WordCount, CStr(TempRow("Bus")), CStr(TempRow("Parity")))

                'Delete if successful else return -1 denoting failure
                If NewID <> -1 Then
                    ' The original is deleted only after the copy exists, so a failed add leaves
                    ' the item where it was and returns -1.
                    Delete_TransmitItem(ID)
                Else
                    Return -1
                End If
            Case TABLENAME.TRANSMITVALUE
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.TRANSMITITEM, NewParentID, -1)
            Case TABLENAME.WORD
                TempRow = m_DataAccess.GetRow(TABLENAME.WORD, ID)
                ' The word's own Index and DoubleWord flag, with null treated as False, are
                ' checked against the target message by Check_WordIndex. This stops the move from
                ' duplicating a word index there.
                Index = CInt(TempRow("Index"))
                If IsDBNull(TempRow("DoubleWord")) Then
                    DoubleWord = False
                Else
                    DoubleWord = CBool(TempRow("DoubleWord"))
                End If
                If Not Check_WordIndex(Index, NewParentID, DoubleWord, -1) Then
                    m_ErrorText = "Moving this Word would cause duplicate Word definitions (" & Index & "). This Word will not be moved."
                    Return -1
                Else
                    m_DataAccess.UpdateParentID(Table, ID, TABLENAME.MESSAGE, NewParentID, -1)
                End If
            Case TABLENAME.WORDDATAITEM
                m_DataAccess.UpdateParentID(Table, ID, TABLENAME.WORD, NewParentID, -1)
        End Select
    End Function
#End Region
#End Region

End Class
