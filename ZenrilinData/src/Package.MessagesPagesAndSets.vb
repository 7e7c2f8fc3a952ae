' Adds, updates and deletes messages, words, label and word data items with their receive rows,
' page groups, pages, page items, timing sets and minor cycles. Each method makes its row changes
' through m_DataAccess and then passes the result to ErrorCheck, along with the operation kind, an
' entity name, an ID and a flag set when dependent rows were also added or removed. Deletes
' cascade by hand: dependent transmit items, transmit values or pages are removed first, and
' indexed tables are re-indexed under their parent afterwards. Adds to indexed tables take their
' position from GetNextIndex before the insert. Failed validations set m_ErrorText and return -1
' without calling ErrorCheck, while a reached child-count limit returns -1 through ErrorCheck.
Partial Public Class Package

    ''' <summary>
    ''' Checks the sub address, clears words from a mode message whose flow changed, writes the
    ''' message row, then brings dependent RT em transmit items and transmit items into line with
    ''' the new values. Returns the m_DataAccess update result, or -1 on a sub address clash.
    ''' </summary>
    Public Function Update_Message( _
    ByVal ID As Long, _
    ByVal RTID As Long, _
    ByVal Name As String, _
    ByVal Flow As String, _
    ByVal Comment As String, _
    ByVal SubAddress As Integer, _
    ByVal Logged As Boolean) As Long

        Dim DestID As Long, SourceID As Long, _
        WordDeleted As Boolean, _
        TransmitItemRow, WordRow, RTemRow As DataRow, _
        TransmitItemRows() As DataRow, _
        rtn As Long, Item As Integer, MsgFlow As String

        WordDeleted = False

        ' On a clash the method returns -1 before any row is touched, and ErrorCheck is not
        ' called.
        If Not Check_SubAddress(SubAddress, RTID, Flow, ID) Then

            m_ErrorText = "Updating this Message would cause a duplication in the Sub Addresses defined (" & SubAddress & "). This Message will not be updated."
            Return -1

        End If

        ' WordDeleted becomes True for every mode message, even when the flow is unchanged and no
        ' word was removed, so ErrorCheck gets the flag in both cases.
        If SubAddress = 0 Or SubAddress = 31 Then

            ' The stored flow is read before the update further down, so this compares the old
            ' flow with the new one.
            MsgFlow = m_DataAccess.GetRow([Global].TABLENAME.MESSAGE, ID)("Flow")

            If Not MsgFlow = Flow Then

                'if the flow of a mode message has changed ..
                'Mode messages do not have any word associated with them, so
                'delete all words
                For Each WordRow In m_DataAccess.GetChildRows([Global].TABLENAME.MESSAGE, [Global].TABLENAME.WORD, ID, "")

                    m_DataAccess.DeleteRow([Global].TABLENAME.WORD, WordRow("ID"))

                Next
            End If

            WordDeleted = True

        End If

        ' The message row is written before the two renaming loops below, which rebuild names from
        ' the message ID rather than from the Name argument.
        rtn = m_DataAccess.Update_Message(ID, RTID, Name, Flow, Comment, SubAddress, Logged)

        ' The message ID is concatenated straight into the filter expression, so each RT em
        ' transmit item with this MsgID is visited once.
        For Each RTemRow In m_DataAccess.GetRows([Global].TABLENAME.RTEMTRANSMITITEM, "MsgID = " & ID, "")

            If Flow = "Rx" Then
                'if the message was changed to Rx then delete rt em xmit items
                'because em xmit items with rt em messages are not allowed with Rx messages
                m_DataAccess.DeleteRow([Global].TABLENAME.RTEMTRANSMITITEM, RTemRow("ID"))
            Else
                'update message name in all rtemtransmititems associated with this messge
                m_DataAccess.UpdateSingleField([Global].TABLENAME.RTEMTRANSMITITEM, "Name", RTemRow("ID"), GetRTemTransmitItemName(ID, RTemRow("WordCount")))
            End If

        Next

        ' A transmit item can reference this message as its source, its destination or both, and
        ' each matching row is renamed once.
        TransmitItemRows = m_DataAccess.GetRows([Global].TABLENAME.TRANSMITITEM, "MsgSourceID = " & ID & " OR MsgDestinationID = " & ID, "")

        For Item = 0 To TransmitItemRows.Length - 1
            'Need to change all transmititems descriptions to include this name,
            'So fix up next text string to include correct name.

            TransmitItemRow = TransmitItemRows(Item)

            ' A null column becomes -1 for the name builder. For example, a row with MsgSourceID 5
            ' and a null MsgDestinationID yields SourceID 5 and DestID -1.
            If IsDBNull(TransmitItemRow("MsgSourceID")) Then

                SourceID = -1
            Else
                SourceID = TransmitItemRow("MsgSourceID")
            End If

            If IsDBNull(TransmitItemRow("MsgDestinationID")) Then
                DestID = -1
            Else
                DestID = TransmitItemRow("MsgDestinationID")
            End If

            ' Only the row's Index, WordCount and the two message IDs vary between calls. The
            ' other name arguments are fixed at an empty string, -1 and DYNAMIC_BUS_CONTROL.
            m_DataAccess.UpdateSingleField([Global].TABLENAME.TRANSMITITEM, "Name", TransmitItemRow("ID"), GetTransmitItemName(TransmitItemRow("Index"), "", -1, SourceID, DestID, TransmitItemRow("WordCount"), [Global].MODE_CODES.DYNAMIC_BUS_CONTROL))

        Next Item

        ' Reported once, after all dependent rows were changed, with rtn from the message update
        ' alone.
        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "Message", ID, WordDeleted, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Removes every transmit item and RT em transmit item that references the message through
    ''' their own Delete_ methods, so their own cleanup runs, and only then deletes the message row.
    ''' </summary>
    Public Function Delete_Message(ByVal ID As Long) As Long

        Dim row, RTemTransmitItemRow As DataRow, rtn As Long

        ' delete all transmit items associated with this message
        For Each row In m_DataAccess.GetRows([Global].TABLENAME.TRANSMITITEM, "MsgSourceID = " & ID & " OR " & "MsgDestinationID = " & ID, "")

            Delete_TransmitItem(row("ID"))

        Next

        For Each RTemTransmitItemRow In m_DataAccess.GetRows([Global].TABLENAME.RTEMTRANSMITITEM, "MsgID = " & ID, "")

            Delete_RTemTransmitItem(RTemTransmitItemRow("ID"))

        Next

        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.MESSAGE, ID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "Message", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Rejects a duplicate word index (-1 is passed as the ID because the word does not exist yet)
    ''' and allows at most 32 words per message. The result is the new word ID or -1.
    ''' </summary>
    Public Function Add_Word( _
    ByVal MessageID As Long, _
    ByVal Name As String, _
    ByVal Comment As String, _
    ByVal Index As Integer, _
    ByVal DoubleWord As Boolean) As Long

        Dim rtn As Long

        If Not Check_WordIndex(Index, MessageID, DoubleWord, -1) Then

            m_ErrorText = "Creating this Word would cause a duplication in the Word Indexes defined (" & Index & "). This Word will not be created."
            Return -1

        End If

        ' Example: a message holding 31 words accepts one more, reaching 32; the next call sees 32
        ' and sets rtn to -1, which still goes through ErrorCheck.
        If m_DataAccess.GetChildRowCount([Global].TABLENAME.MESSAGE, [Global].TABLENAME.WORD, MessageID) < 32 Then

            rtn = m_DataAccess.Add_Word(MessageID, Name, Comment, Index, DoubleWord)

        Else

            rtn = -1

        End If

        ' On success rtn holds the new row ID, so it doubles as the ID argument.
        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "Word", rtn, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Re-checks the word index with the word's own ID and, when the word switches between single
    ''' and double, deletes all its data items before writing the row.
    ''' </summary>
    Public Function Update_Word( _
    ByVal ID As Long, _
    ByVal MessageID As Long, _
    ByVal Name As String, _
    ByVal Comment As String, _
    ByVal Index As Integer, _
    ByVal DoubleWord As Boolean) As Long

        Dim rtn As Long, WordDeleted As Boolean, WordRow, WordDataItemRow As DataRow

        WordDeleted = False

        If Not Check_WordIndex(Index, MessageID, DoubleWord, ID) Then

            m_ErrorText = "Updating this Word would cause a duplication in the Word Indexes defined (" & Index & "). This Word will not be updated."
            Return -1

        End If

        WordRow = m_DataAccess.GetRow([Global].TABLENAME.WORD, ID)

        ' Compares the stored DoubleWord column with the requested flag; only a change triggers
        ' the deletion below.
        If WordRow("DoubleWord") <> DoubleWord Then
            'word is going from double to single or vice versa.
            'all data items of the word are deleted
            For Each WordDataItemRow In m_DataAccess.GetChildRows([Global].TABLENAME.WORD, [Global].TABLENAME.WORDDATAITEM, ID, "")

                ' Delete_WordDataItem is used instead of a plain row delete so that the transmit
                ' values tied to each receive row go too.
                Delete_WordDataItem(WordDataItemRow("ID"))

            Next

            WordDeleted = True

        End If

        rtn = m_DataAccess.Update_Word(ID, MessageID, Name, Comment, Index, DoubleWord)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "Word", ID, WordDeleted, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Only the word row is deleted here; no child rows are removed first, unlike in Update_Word.
    ''' </summary>
    Public Function Delete_Word(ByVal ID As Long) As Long

        Dim rtn As Long

        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.WORD, ID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "Word", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Allows at most 21 data items per label. Each new item gets a base receive row with an empty
    ''' SDI, plus one row for each SDI value 00, 01, 10 and 11 when the label has SDISpecified set,
    ''' so an SDI label ends up with five receive rows per item.
    ''' </summary>
    Public Function Add_LabelDataItem( _
    ByVal LabelID As Long, _
    ByVal Name As String, _
    ByVal ConvType As String, _
    ByVal ConvForm As String, _
    ByVal MSBPos As Long, _
    ByVal MSBWeight As Decimal, _
    ByVal FieldLength As Long, _
    ByVal Sign As Long, _
    ByVal Units As String, _
    ByVal InitialValue As String, _
    ByVal Comment As String, _
    ByVal Precision As Integer) As Long

        Dim rtn, LabelDataItemID As Long, SDISpecified, ForceModify As Boolean

        ' Example: a label with 20 data items accepts one more; at 21 the method returns -1
        ' through ErrorCheck without adding rows.
        If m_DataAccess.GetChildRowCount([Global].TABLENAME.LABEL, [Global].TABLENAME.LABELDATAITEM, LabelID) < 21 Then

            LabelDataItemID = m_DataAccess.Add_LabelDataItem(LabelID, Name, ConvType, ConvForm, MSBPos, MSBWeight, FieldLength, Sign, Units, Comment, Precision)

            ' This empty-SDI row is the base row that Update_LabelDataItem later finds and updates
            ' with the initial value.
            m_DataAccess.Add_LabelDIReceive(LabelDataItemID, "", InitialValue)

            SDISpecified = m_DataAccess.GetRow([Global].TABLENAME.LABEL, LabelID)("SDISpecified")

            If SDISpecified Then

                m_DataAccess.Add_LabelDIReceive(LabelDataItemID, "00", InitialValue)
                m_DataAccess.Add_LabelDIReceive(LabelDataItemID, "01", InitialValue)
                m_DataAccess.Add_LabelDIReceive(LabelDataItemID, "10", InitialValue)
                m_DataAccess.Add_LabelDIReceive(LabelDataItemID, "11", InitialValue)

                ' ForceModify stays False (its default) unless the four SDI rows were added, and
                ' it tells ErrorCheck that child rows were created.
                ForceModify = True

            End If

            rtn = LabelDataItemID

        Else

            rtn = -1

        End If

        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "LabelDataItem", rtn, ForceModify, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Reconciles the item's receive rows with the label's current SDISpecified flag, writes the
    ''' initial value to the base row, then updates the data item row.
    ''' </summary>
    Public Function Update_LabelDataItem( _
    ByVal ID As Long, _
    ByVal LabelID As Long, _
    ByVal Name As String, _
    ByVal ConvType As String, _
    ByVal ConvForm As String, _
    ByVal MSBPos As Long, _
    ByVal MSBWeight As Decimal, _
    ByVal FieldLength As Long, _
    ByVal Sign As Long, _
    ByVal Units As String, _
    ByVal InitialValue As String, _
    ByVal Comment As String, _
    ByVal Precision As Integer) As Long

        Dim SDISpecified, ForceModify As Boolean, BaseReceiveID As Long, LabelDIReceiveRow As DataRow, LabelDIReceiveRows() As DataRow, rtn As Long

        ForceModify = False
        SDISpecified = m_DataAccess.GetRow([Global].TABLENAME.LABEL, LabelID)("SDISpecified")

        ' The row array is read once, before any deletion, and its length is used again after the
        ' loop.
        LabelDIReceiveRows = m_DataAccess.GetChildRows([Global].TABLENAME.LABELDATAITEM, [Global].TABLENAME.LABELDIRECEIVE, ID, "")

        For Each LabelDIReceiveRow In LabelDIReceiveRows

            ' The receive row with an empty SDI is the base row. Its row ID is kept so that
            ' InitialValue can be written to it below. If no base row exists, BaseReceiveID stays 0.
            If LabelDIReceiveRow("SDI") = "" Then

                BaseReceiveID = LabelDIReceiveRow("ID")

            Else

                ' When the label no longer specifies SDI, every receive row with an SDI is
                ' deleted. Example: five rows (base plus four SDI) shrink to the base row alone.
                If Not SDISpecified Then

                    m_DataAccess.DeleteRow([Global].TABLENAME.LABELDIRECEIVE, LabelDIReceiveRow("ID"))

                    ForceModify = True

                End If
            End If
        Next

        ' Length counts the rows read before the loop, so a value of 1 means only the base row
        ' existed and the four SDI rows are still to be created. If SDI rows already exist,
        ' nothing is added and their initial values are left as they are.
        If SDISpecified And LabelDIReceiveRows.Length = 1 Then

            m_DataAccess.Add_LabelDIReceive(ID, "00", InitialValue)
            m_DataAccess.Add_LabelDIReceive(ID, "01", InitialValue)
            m_DataAccess.Add_LabelDIReceive(ID, "10", InitialValue)
            m_DataAccess.Add_LabelDIReceive(ID, "11", InitialValue)

            ForceModify = True

        End If

        ' Only the base row receives the new initial value; SDI rows keep theirs.
        m_DataAccess.Update_LabelDIReceive(BaseReceiveID, ID, "", InitialValue)

        rtn = m_DataAccess.Update_LabelDataItem(ID, LabelID, Name, ConvType, ConvForm, MSBPos, MSBWeight, FieldLength, Sign, Units, Comment, Precision)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "LabelDataItem", ID, ForceModify, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Deletes every transmit value that points at any of the item's receive rows, then the data
    ''' item row itself. The receive rows are not deleted explicitly by this method.
    ''' </summary>
    Public Function Delete_LabelDataItem(ByVal ID As Long) As Long

        Dim LabelDIReceiveRow, TransmitValueRow As DataRow, rtn As Long

        'all the labeldiretrans need to be deleted
        'labeldiretrans are deleted like this because there is no simple way to
        'do so with access
        For Each LabelDIReceiveRow In m_DataAccess.GetChildRows([Global].TABLENAME.LABELDATAITEM, [Global].TABLENAME.LABELDIRECEIVE, ID, "")

            For Each TransmitValueRow In m_DataAccess.GetRows([Global].TABLENAME.TRANSMITVALUE, "LabelDIReceiveID = " & LabelDIReceiveRow("ID"), "")

                m_DataAccess.DeleteRow([Global].TABLENAME.TRANSMITVALUE, TransmitValueRow("ID"))

            Next

        Next

        'and the labeldataitem
        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.LABELDATAITEM, ID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "LabelDataItem", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Writes one label receive row and reports the update through ErrorCheck.
    ''' </summary>
    Public Function Update_LabelDIReceive(ByVal ID As Long, ByVal LabelDataItemID As Long, ByVal SDI As String, ByVal InitialValue As String) As Long

        Dim rtn As Long

        rtn = m_DataAccess.Update_LabelDIReceive(ID, LabelDataItemID, SDI, InitialValue)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "LabelDIReceive", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Allows at most 16 data items per word. Each new item gets exactly one receive row carrying
    ''' its initial value, with no SDI variants.
    ''' </summary>
    Public Function Add_WordDataItem( _
    ByVal WordID As Long, _
    ByVal Name As String, _
    ByVal ConvType As String, _
    ByVal ConvForm As String, _
    ByVal MSBPos As Long, _
    ByVal MSBWeight As Decimal, _
    ByVal FieldLength As Long, _
    ByVal Sign As String, _
    ByVal Units As String, _
    ByVal InitialValue As String, _
    ByVal Comment As String, _
    ByVal Precision As Integer) As Long

        Dim rtn, WordDataItemID As Long

        If m_DataAccess.GetChildRowCount([Global].TABLENAME.WORD, [Global].TABLENAME.WORDDATAITEM, WordID) < 16 Then

            WordDataItemID = m_DataAccess.Add_WordDataItem(WordID, Name, ConvType, ConvForm, MSBPos, MSBWeight, FieldLength, Sign, Units, Comment, Precision)

            m_DataAccess.Add_WordDIReceive(WordDataItemID, InitialValue)

            rtn = WordDataItemID

        Else

            rtn = -1

        End If

        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "WordDataItem", rtn, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Writes the initial value to the item's receive row, then updates the data item row.
    ''' </summary>
    Public Function Update_WordDataItem( _
    ByVal ID As Long, _
    ByVal WordID As Long, _
    ByVal Name As String, _
    ByVal ConvType As String, _
    ByVal ConvForm As String, _
    ByVal MSBPos As Long, _
    ByVal MSBWeight As Decimal, _
    ByVal FieldLength As Long, _
    ByVal Sign As String, _
    ByVal Units As String, _
    ByVal InitialValue As String, _
    ByVal Comment As String, _
    ByVal Precision As Integer) As Long

        Dim WordDIReceiveRow As DataRow, rtn As Long

        ' Takes the first child receive row, so at least one must exist; with none, indexing (0)
        ' throws.
        WordDIReceiveRow = m_DataAccess.GetChildRows([Global].TABLENAME.WORDDATAITEM, [Global].TABLENAME.WORDDIRECEIVE, ID, "")(0)

        m_DataAccess.Update_WordDIReceive(WordDIReceiveRow("ID"), ID, InitialValue)

        rtn = m_DataAccess.Update_WordDataItem(ID, WordID, Name, ConvType, ConvForm, MSBPos, MSBWeight, FieldLength, Sign, Units, Comment, Precision)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "WordDataItem", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Same cascade as Delete_LabelDataItem, but keyed on WordDIReceiveID. Transmit values go
    ''' first, then the data item row.
    ''' </summary>
    Public Function Delete_WordDataItem(ByVal ID As Long) As Long

        Dim WordDIReceiveRow, TransmitValueRow As DataRow, rtn As Long

        ' all the word di receives need to be deleted .. worddatatransmitvalues
        ' are deleted like this because there is no simple way to do so with
        ' access

        For Each WordDIReceiveRow In m_DataAccess.GetChildRows([Global].TABLENAME.WORDDATAITEM, [Global].TABLENAME.WORDDIRECEIVE, ID, "")

            For Each TransmitValueRow In m_DataAccess.GetRows([Global].TABLENAME.TRANSMITVALUE, "WordDIReceiveID = " & WordDIReceiveRow("ID"), "")

                m_DataAccess.DeleteRow([Global].TABLENAME.TRANSMITVALUE, TransmitValueRow("ID"))

            Next

        Next

        ' and the worddataitem
        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.WORDDATAITEM, ID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "WordDataItem", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Writes one word receive row and reports the update through ErrorCheck.
    ''' </summary>
    Public Function Update_WordDIReceive(ByVal ID As Long, ByVal WordDataItemID As Long, ByVal InitialValue As String) As Long

        Dim rtn As Long

        rtn = m_DataAccess.Update_WordDIReceive(ID, WordDataItemID, InitialValue)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "WordDIReceive", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Page groups always belong to the current m_DisplayDefID and are appended at the next free
    ''' index under it.
    ''' </summary>
    Public Function Add_PageGroup( _
    ByVal Name As String, _
    ByVal Comment As String) As Long

        Dim rtn As Long, index As Integer

        index = m_DataAccess.GetNextIndex([Global].TABLENAME.PAGEGROUP, m_DisplayDefID)

        rtn = m_DataAccess.Add_PageGroup(m_DisplayDefID, Name, index, Comment)

        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "PageGroup", rtn, False, -1)

        Return rtn

    End Function
    Public Function Update_PageGroup( _
    ByVal ID As Long, _
    ByVal Name As String, _
    ByVal Comment As String) As Long

        Dim rtn As Long

        ' The parent is taken from m_DisplayDefID, not from the group's stored parent.
        rtn = m_DataAccess.Update_PageGroup(ID, m_DisplayDefID, Name, Comment)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "PageGroup", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Deletes each page of the group through Delete_Page, then the group, then re-indexes the
    ''' remaining groups of the same display definition.
    ''' </summary>
    Public Function Delete_PageGroup(ByVal ID As Long) As Long

        Dim ChildRows() As DataRow, PageRow As DataRow, rtn, ParentID As Long

        'find which DisplayDef
        ParentID = m_DataAccess.GetParentRow([Global].TABLENAME.PAGEGROUP, ID)("ID")

        ChildRows = m_DataAccess.GetChildRows([Global].TABLENAME.PAGEGROUP, [Global].TABLENAME.PAGE, ID, "")

        For Each PageRow In ChildRows

            ' Delete_Page re-indexes the group's remaining pages after each removal, even though
            ' the whole group is deleted next.
            Delete_Page(PageRow("ID"))

        Next

        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.PAGEGROUP, ID)

        ' reindex all page groups
        m_DataAccess.ReIndex([Global].TABLENAME.PAGEGROUP, ParentID)

        ' -1 is passed as the ID because the group row no longer exists.
        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "PageGroup", -1, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Appends the page at the next free index within its page group.
    ''' </summary>
    Public Function Add_Page( _
    ByVal PageGroupID As Long, _
    ByVal Name As String, _
    ByVal Colour As String, _
    ByVal PageItemCaptionColour As String, _
    ByVal PageItemCaptionFont As String, _
    ByVal Comment As String) As Long

        Dim rtn As Long, index As Integer

        index = m_DataAccess.GetNextIndex([Global].TABLENAME.PAGE, PageGroupID)

        rtn = m_DataAccess.Add_Page(PageGroupID, Name, index, Colour, PageItemCaptionColour, PageItemCaptionFont, Comment)

        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "Page", rtn, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' No return type is declared, so the function returns Object, and rtn is an Object to match.
    ''' </summary>
    Public Function Update_Page( _
    ByVal ID As Long, _
    ByVal PageGroupID As Long, _
    ByVal Name As String, _
    ByVal Colour As String, _
    ByVal PageItemCaptionColour As String, _
    ByVal PageItemCaptionFont As String, _
    ByVal Comment As String)

        Dim rtn As Object

        rtn = m_DataAccess.Update_Page(ID, PageGroupID, Name, Colour, PageItemCaptionColour, PageItemCaptionFont, Comment)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "Page", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Deletes the page and re-indexes its siblings. The parent is looked up first, while the page
    ''' row still exists.
    ''' </summary>
    Public Function Delete_Page(ByVal ID As Long) As Long

        Dim ParentPageGroup As DataRow, rtn, ParentID As Long

        ParentPageGroup = m_DataAccess.GetParentRow([Global].TABLENAME.PAGE, ID)

        ' The page's parent row ID is used to re-index its sibling pages.
        ParentID = ParentPageGroup("ID")

        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.PAGE, ID)

        m_DataAccess.ReIndex([Global].TABLENAME.PAGE, ParentID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "Page", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Appends the item at the next index within its page. Unlike most adds here, it passes PageID
    ''' as the last ErrorCheck argument.
    ''' </summary>
    Public Function Add_PageItem( _
    ByVal PageID As Long, _
    ByVal BusType As [Global].BUSTYPE, _
    ByVal DIReceiveID As Long, _
    ByVal Name As String, _
    ByVal Label As String, _
    ByVal ControlType As String, _
    ByVal Font As String, _
    ByVal Position As String, _
    ByVal Colour As String, _
    ByVal Enabled As Boolean, _
    ByVal Visible As Boolean, _
    ByVal Locked As Boolean, _
    ByVal Action As String, _
    ByVal Comment As String, _
    ByVal Border As Boolean, _
    ByVal HeaderVisible As Boolean, _
    ByVal FooterVisible As Boolean, _
    ByVal FooterCaption As String, _
    ByVal CustomAttributes As String, _
    ByVal HeaderFooterBackColour As String, _
    ByVal HotKey As String) As Long

        Dim rtn As Long, index As Integer

        index = m_DataAccess.GetNextIndex([Global].TABLENAME.PAGEITEM, PageID)

        rtn = m_DataAccess.Add_PageItem(PageID, BusType, DIReceiveID, Name, Label, ControlType, Font, Position, Colour, Enabled, Visible, Locked, Action, Comment, index, Border, HeaderVisible, FooterVisible, FooterCaption, CustomAttributes, HeaderFooterBackColour, HotKey)

        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "PageItem", rtn, False, PageID)

        Return rtn

    End Function

    Public Function Update_PageItem( _
    ByVal ID As Long, _
    ByVal PageID As Long, _
    ByVal BusType As [Global].BUSTYPE, _
    ByVal DIReceiveID As Long, _
    ByVal Name As String, _
    ByVal Label As String, _
    ByVal ControlType As String, _
    ByVal Font As String, _
    ByVal Position As String, _
    ByVal Colour As String, _
    ByVal Enabled As Boolean, _
    ByVal Visible As Boolean, _
    ByVal Locked As Boolean, _
    ByVal Action As String, _
    ByVal Comment As String, _
    ByVal Border As Boolean, _
    ByVal HeaderVisible As Boolean, _
    ByVal FooterVisible As Boolean, _
    ByVal FooterCaption As String, _
    ByVal CustomAttributes As String, _
    ByVal HeaderFooterBackColour As String, _
    ByVal HotKey As String) As Long

        Dim rtn As Long

        ' The data access method takes BusType and DIReceiveID before PageID, so the argument
        ' order differs from this method's parameter order.
        rtn = m_DataAccess.Update_PageItem(ID, BusType, DIReceiveID, PageID, Name, Label, ControlType, Font, Position, Colour, Enabled, Visible, Locked, Action, Comment, Border, HeaderVisible, FooterVisible, FooterCaption, CustomAttributes, HeaderFooterBackColour, HotKey)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "PageItem", ID, False, PageID)

        Return rtn


    End Function
    ''' <summary>
    ''' Reads the parent page before deleting, re-indexes the remaining items, and passes the parent
    ''' ID to ErrorCheck.
    ''' </summary>
    Public Function Delete_PageItem(ByVal ID As Long) As Long

        Dim ParentPage As DataRow, rtn, ParentID As Long

        ParentPage = m_DataAccess.GetParentRow([Global].TABLENAME.PAGEITEM, ID)

        ParentID = ParentPage("ID")

        rtn = m_DataAccess.DeleteRow([Global].TABLENAME.PAGEITEM, ID)

        'now re-index all other page items
        m_DataAccess.ReIndex([Global].TABLENAME.PAGEITEM, ParentID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "PageItem", ID, False, ParentID)

        Return rtn

    End Function
    ''' <summary>
    ''' Creates a timing set under a transmission definition and activates it when Active is set.
    ''' For an A717 channel it allows one set only and fills that set with four minor cycles of 64
    ''' transmit items each, 256 in all, one per label slot.
    ''' </summary>
    Public Function Add_Set( _
    ByVal TransmissionDefID As Long, _
    ByVal Name As String, _
    ByVal Period As Decimal, _
    ByVal Active As Boolean, _
    ByVal Comment As String, _
    ByVal InterwordGap As Long, _
    ByVal Parity As String) As Long

        Dim SetID, MinorID, LabelID, ChannelID As Long, index As Integer
        Dim ForceModify As Boolean = False, _
        i As Integer, _
        LabelRows() As DataRow

        If IsA717() Then

            ' Any existing set on an A717 definition blocks the add with -1, before a row is
            ' created.
            If m_DataAccess.GetChildRows([Global].TABLENAME.TRANSMISSIONDEF, [Global].TABLENAME.TIMINGSET, TransmissionDefID, "").Length > 0 Then

                m_ErrorText = "Only one set is allowed per A717 Tx Channel."
                Return -1

            End If
        End If

        index = m_DataAccess.GetNextIndex([Global].TABLENAME.TIMINGSET, TransmissionDefID)

        SetID = m_DataAccess.Add_Set(TransmissionDefID, Name, Period, Active, index, Comment, InterwordGap, Parity)

        ' Activating through Update_SetActiveSet also clears Active on every other set of the same
        ' definition.
        If Active Then Update_SetActiveSet(TransmissionDefID, SetID)

        If IsA717() Then

            ' find the first item TO BE transmitted
            Dim Label001ID As Long = -1

            ' determine the channel of this transmission def
            LabelRows = m_DataAccess.GetRows([Global].TABLENAME.CHANNEL, "TransmissionDefID = " & TransmissionDefID, "")
            ' If no channel row exists, ChannelID keeps its default of 0, and every label
            ' lookup below runs against ID_0 = 0.
            If LabelRows.Length > 0 Then

                ChannelID = LabelRows(0)("ID")

                ' The fallback label is the one whose Octal column is '001'. If none exists,
                ' Label001ID stays -1.
                LabelRows = m_DataAccess.GetRows([Global].TABLENAME.LABEL, "ID_0 = " & ChannelID & " AND Octal = '001'", "")
                If LabelRows.Length > 0 Then
                    Label001ID = LabelRows(0)("ID")
                End If

            End If

            ' miniminor cycle
            m_EventsEnabled = False
            For i = 0 To 3

                MinorID = Add_MinorCycle(SetID, "Sub Frame " & i + 1)
                For j As Integer = 0 To 63

                    ' does a label exist
                    LabelRows = m_DataAccess.GetRows([Global].TABLENAME.LABEL, "ID_0 = " & ChannelID & " AND Octal = '" & Format(j + (i * 64), "000") & "'", "")
                    If LabelRows.Length > 0 Then
                        LabelID = LabelRows(0)("ID")
                    Else
                        ' Slots with no matching label reuse the '001' label, or -1 when that
                        ' label is missing too.
                        LabelID = Label001ID
                    End If

                    Add_TransmitItem(SetID, MinorID, "", "", "", LabelID, -1, -1, 0, "", "Odd")

                Next j
            Next i
            m_EventsEnabled = True
            ' Child rows were created here.
            ForceModify = True

        End If

        ' The new set ID serves as both the result and the ID passed to ErrorCheck.
        ErrorCheck(SetID, DATAACCESSMETHOD.Add, "Set", SetID, ForceModify, -1)

        Return SetID

    End Function
    ''' <summary>
    ''' Validates the new period against the set's existing transmit items, then writes the row and
    ''' activates it if requested. Returns -1 when the period is too short.
    ''' </summary>
    Public Function Update_Set( _
    ByVal ID As Long, _
    ByVal Name As String, _
    ByVal Period As Decimal, _
    ByVal Active As Boolean, _
    ByVal Comment As String, _
    ByVal InterwordGap As Long, _
    ByVal Parity As String) As Long

        Dim rtn, TransmissionDefID As Long, ParentTransmissionDef As DataRow

        ParentTransmissionDef = m_DataAccess.GetParentRow([Global].TABLENAME.TIMINGSET, ID)

        TransmissionDefID = ParentTransmissionDef("ID")

        ' A parent named exactly "MIL-STD 1553 Bus Controller" uses the 1553 period check; any
        ' other non-A717 parent uses the A429 check; A717 sets skip the period check.
        If ParentTransmissionDef("Name") = "MIL-STD 1553 Bus Controller" Then

            If Not Check_M1553SetPeriod(ID, Period, InterwordGap) Then
                m_ErrorText = "An invalid minor cycle period of " & Period & "ms was specified. " & _
                "The currently defined transmit items exceed the period you have entered, please delete some transmit items and try again."
                Return -1
            End If
        Else
            If Not IsA717() Then
                If Not Check_A429SetPeriod(ID, Period, -1, InterwordGap) Then
                    m_ErrorText = "An invalid minor cycle period of " & Period & "ms was specified. " & _
                    "The currently defined transmit items exceed the period you have entered, please delete some transmit items and try again."
                    Return -1
                End If
            End If
        End If

        rtn = m_DataAccess.Update_Set(ID, TransmissionDefID, Name, Period, Active, Comment, InterwordGap, Parity)

        ' Only activation is propagated here. Passing Active = False writes the flag but does not
        ' make another set active.
        If Active Then Update_SetActiveSet(TransmissionDefID, ID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Update, "Set", ID, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Marks one timing set active and clears Active on every other set under the same transmission
    ''' definition, raising Data_Changed for each row written.
    ''' </summary>
    Public Sub Update_SetActiveSet(ByVal TransmissionDefID As Long, ByVal SetID As Long)

        Dim Row As DataRow

        ' With On Error Resume Next, a failing statement is skipped and the remaining rows are
        ' still processed.
        On Error Resume Next
        m_DataAccess.UpdateSingleField([Global].TABLENAME.TIMINGSET, "Active", SetID, "True")
        RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, [Global].TABLENAME.TIMINGSET, SetID, False, -1)


        For Each Row In m_DataAccess.GetChildRows([Global].TABLENAME.TRANSMISSIONDEF, [Global].TABLENAME.TIMINGSET, TransmissionDefID, "")

            If Not Row("ID") = SetID Then

                ' Only sets that are currently active are written, so Data_Changed fires just for
                ' rows that actually change.
                If Row("Active") Then

                    m_DataAccess.UpdateSingleField([Global].TABLENAME.TIMINGSET, "Active", Row("ID"), "False")
                    RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, [Global].TABLENAME.TIMINGSET, Row("ID"), False, -1)

                End If

            End If

        Next Row

    End Sub
    ''' <summary>
    ''' Same activation rule as Update_SetActiveSet, applied to RT em sets under one RT em RT.
    ''' </summary>
    Public Sub Update_SetActiveRTemSet(ByVal RTemRTID As Long, ByVal SetID As Long)

        Dim Row As DataRow

        On Error Resume Next
        m_DataAccess.UpdateSingleField([Global].TABLENAME.RTEMSET, "Active", SetID, "True")
        RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, [Global].TABLENAME.RTEMSET, SetID, False, -1)


        For Each Row In m_DataAccess.GetChildRows([Global].TABLENAME.RTEMRT, [Global].TABLENAME.RTEMSET, RTemRTID, "")

            If Not Row("ID") = SetID Then
                If Row("Active") Then

                    m_DataAccess.UpdateSingleField([Global].TABLENAME.RTEMSET, "Active", Row("ID"), "False")
                    RaiseEvent Data_Changed(DATAACCESSMETHOD.Update, [Global].TABLENAME.RTEMSET, Row("ID"), False, -1)

                End If

            End If

        Next Row

    End Sub
    ''' <summary>
    ''' Deletes a timing set. If it was the active one, the first remaining set returned for the
    ''' definition becomes active. The remaining sets are then re-indexed.
    ''' </summary>
    Public Function Delete_Set(ByVal ID As Long) As Long

        Dim rtn, TransmissionDefID As Long, _
        FirstSetRows() As DataRow, TimingSetRow As DataRow

        TransmissionDefID = m_DataAccess.GetParentRow([Global].TABLENAME.TIMINGSET, ID)("ID")

        TimingSetRow = m_DataAccess.GetRow([Global].TABLENAME.TIMINGSET, ID)

        If TimingSetRow("Active") Then

            rtn = m_DataAccess.DeleteRow([Global].TABLENAME.TIMINGSET, ID)

            ' The "Index" argument is passed where other calls pass an empty string, and the row
            ' at position 0 of the result is the one activated.
            FirstSetRows = m_DataAccess.GetChildRows([Global].TABLENAME.TRANSMISSIONDEF, [Global].TABLENAME.TIMINGSET, TransmissionDefID, "Index")

            If FirstSetRows.Length > 0 Then Update_SetActiveSet(TransmissionDefID, FirstSetRows(0)("ID"))

        Else

            rtn = m_DataAccess.DeleteRow([Global].TABLENAME.TIMINGSET, ID)

        End If

        ' Re-indexing runs whether or not the deleted set was active.
        m_DataAccess.ReIndex([Global].TABLENAME.TIMINGSET, TransmissionDefID)

        ErrorCheck(rtn, DATAACCESSMETHOD.Delete, "Set", -1, False, -1)

        Return rtn

    End Function
    ''' <summary>
    ''' Appends a minor cycle at the next free index within its set. Add_Set relies on this to
    ''' create its four sub frames in order.
    ''' </summary>
    Public Function Add_MinorCycle( _
    ByVal SetID As Long, _
    ByVal Name As String) As Long

        Dim rtn As Long, index As Integer

        index = m_DataAccess.GetNextIndex([Global].TABLENAME.MINORCYCLE, SetID)

        rtn = m_DataAccess.Add_MinorCycle(SetID, Name, index)

        ErrorCheck(rtn, DATAACCESSMETHOD.Add, "MinorCycle", rtn, False, -1)

        Return rtn

    End Function


End Class
