' Handles edits to minor cycles and the transmit items scheduled in them, checking each change
' against the timing set's minor-cycle period before anything is written. An item that carries a
' label is treated as A429 and one with a message source or destination as 1553, and an add may
' run both branches. When an item is added or re-keyed it gets a copy of the transmit values
' already held by the first matching item found in the same set. Label-based changes to SSM and
' parity are then spread to every item in the set that shares the label and SDI. Each write goes
' through m_DataAccess and is followed by ErrorCheck on the returned value.
Option Strict Off
Option Explicit On 

Imports Zenrilin_Data.Global

Partial Public Class Package

	''' <summary>
	''' Passes the update straight to the data layer, so the result is whatever Update_MinorCycle
	''' returns there, and ErrorCheck judges it against this ID.
	''' </summary>
	Public Function Update_MinorCycle(ByVal ID As Int64, ByVal SetID As Int64, ByVal Name As String) As Int64
		Dim Output As Int64

		Output = m_DataAccess.Update_MinorCycle(ID, SetID, Name)
		ErrorCheck(Output, DATAACCESSMETHOD.Update, "MinorCycle", ID, False, -1)

		Return Output
	End Function
	Public Function Delete_MinorCycle(ByVal ID As Int64) As Int64
		Dim Output As Int64
        Dim SetID As Int64
        ' The parent timing set's ID must be read before the row is deleted, because afterwards
        ' there is no row left to lead to its parent.
        SetID = m_DataAccess.GetParentRow(TABLENAME.MINORCYCLE, ID).Item("ID")
		Output = m_DataAccess.DeleteRow(TABLENAME.MINORCYCLE, ID)
        ' Renumbers the remaining minor cycles under the set so their indexes close the gap left
        ' by the deleted one.
        m_DataAccess.ReIndex(TABLENAME.MINORCYCLE, SetID)
		' ErrorCheck runs only after the reindex, so the reindex happens even when the delete
		' result is a failure value.
		ErrorCheck(Output, DATAACCESSMETHOD.Delete, "MinorCycle", -1, False, -1)
		Return Output
	End Function

	''' <summary>
	''' Returns the new item's ID, or -1 with m_ErrorText set when the minor cycle has no room for
	''' it. On that early return nothing is written and ErrorCheck is not called.
	''' </summary>
	Public Function Add_TransmitItem(ByVal SetID As Int64, ByVal MinorCycleID As Int64, ByVal Comment As String, ByVal SDI As String, ByVal SSM As String, ByVal LabelID As Int64, ByVal MsgSourceID As Int64, ByVal MsgDestinationID As Int64, ByVal WordCount As Integer, ByVal Bus As String, ByVal Parity As String) As Int64

		Dim Output As Int64
		Dim Index As Integer
		' Option Strict Off lets WordCount convert implicitly to MODE_CODES; the mode code is only
		' passed on to build the item name.
		Dim ModeCode As MODE_CODES = WordCount
		Dim SetDataRow As DataRow

		SetDataRow = GetRow(TABLENAME.TIMINGSET, SetID)

		' The A429 check is skipped for A717. It rejects the add when the set's period is less
		' than the time already used in the minor cycle plus one item's time. For example, Period
		' 1000, 900 used and 150 per item gives 1050, which is over 1000, so -1 is returned.
		If LabelID <> -1 And Not IsA717() AndAlso SetDataRow.Item("Period") < GetA429UsedMCPeriod(MinorCycleID, -1, -1) + GetA429TransmitItemTime(SetID) Then
			m_ErrorText = "You cannot add this transmit item to this minor cycle as the set's minor cycle period is too small."
			Return -1
		ElseIf (MsgSourceID <> -1 Or MsgDestinationID <> -1) AndAlso SetDataRow.Item("Period") < GetM1553UsedMCPeriod(MinorCycleID, -1) + GetM1553TransmitItemTime(SetID, MsgSourceID, MsgDestinationID, WordCount) Then
			m_ErrorText = "You cannot add this transmit item to this minor cycle as the set's minor cycle period is too small."
			Return -1
		End If

		' The index is taken before the add so that the same value goes both into the generated
		' name and into the stored Index column.
		Index = m_DataAccess.GetNextIndex(TABLENAME.TRANSMITITEM, MinorCycleID)
		Output = m_DataAccess.Add_TransmitItem(MinorCycleID, GetTransmitItemName(Index, SDI, LabelID, MsgSourceID, MsgDestinationID, WordCount, ModeCode), SDI, SSM, LabelID, MsgSourceID, MsgDestinationID, WordCount, Bus, Index, Comment, Parity)

		If LabelID <> -1 Then
			Dim MinorCycleRows As DataRow()
			Dim TransmitItemsRows As DataRow()
			Dim TransmitValuesRows As DataRow()
			Dim MinorCycleRow As DataRow
			Dim TransmitItemsRow As DataRow
			Dim TransmitValuesRow As DataRow
			' Finds the first item in the set, searched minor cycle by minor cycle, that has the
			' same label and SDI and is not the new item. Its transmit values are copied onto the
			' new item, so items for one label share their values.
			MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
			For Each MinorCycleRow In MinorCycleRows
				TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
				For Each TransmitItemsRow In TransmitItemsRows
					If (Not IsDBNull(TransmitItemsRow.Item("LabelID")) AndAlso TransmitItemsRow.Item("LabelID") = LabelID) And TransmitItemsRow.Item("SDI") = SDI And TransmitItemsRow.Item("ID") <> Output Then

						TransmitValuesRows = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, TransmitItemsRow.Item("ID"), "")
						For Each TransmitValuesRow In TransmitValuesRows
							m_DataAccess.Add_TransmitValue(BUSTYPE.ARINC429, Output, TransmitValuesRow.Item("Value"), TransmitValuesRow.Item("LabelDIReceiveID"))
						Next
						' GoTo leaves both nested loops once the first match has been copied.
						' Without it, values from several matching items would pile up on the new
						' item.
						GoTo FoundA429Values
					End If
				Next
			Next
FoundA429Values:

			' This pass has no ID filter, so the new item is included and every item in the set
			' with this label and SDI ends up with the SSM and parity just given.
			MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
			For Each MinorCycleRow In MinorCycleRows
				TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
				For Each TransmitItemsRow In TransmitItemsRows
					If Not IsDBNull(TransmitItemsRow.Item("LabelID")) AndAlso (TransmitItemsRow.Item("LabelID") = LabelID And TransmitItemsRow.Item("SDI") = SDI) Then

						' Now fill in the SSM and the parity as required.
						m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "SSM", TransmitItemsRow.Item("ID"), SSM)
						m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Parity", TransmitItemsRow.Item("ID"), Parity)
					End If
				Next
			Next
		End If

		' A 1553 item is any item with a source or destination; a -1 stands for "none" on either
		' side.
		If MsgSourceID <> -1 Or MsgDestinationID <> -1 Then
			Dim MinorCycleRows As DataRow()
			Dim TransmitItemsRows As DataRow()
			Dim TransmitValuesRows As DataRow()
			Dim MinorCycleRow As DataRow
			Dim TransmitItemsRow As DataRow
			Dim TransmitValuesRow As DataRow
			MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
			For Each MinorCycleRow In MinorCycleRows
				TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
				For Each TransmitItemsRow In TransmitItemsRows
					' A null source or destination on a row matches a -1 passed in, so items
					' without one still pair up with each other. The new item itself is skipped.
					If ((IsDBNull(TransmitItemsRow.Item("MsgSourceID")) And MsgSourceID = -1) Or (Not IsDBNull(TransmitItemsRow.Item("MsgSourceID")) AndAlso TransmitItemsRow.Item("MsgSourceID") = MsgSourceID)) And ((IsDBNull(TransmitItemsRow.Item("MsgDestinationID")) And MsgDestinationID = -1) Or (Not IsDBNull(TransmitItemsRow.Item("MsgDestinationID")) AndAlso TransmitItemsRow.Item("MsgDestinationID") = MsgDestinationID)) And TransmitItemsRow.Item("WordCount") = WordCount And TransmitItemsRow.Item("ID") <> Output Then

						TransmitValuesRows = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, TransmitItemsRow.Item("ID"), "")
						For Each TransmitValuesRow In TransmitValuesRows
							m_DataAccess.Add_TransmitValue(BUSTYPE.MILSTD1553, Output, TransmitValuesRow.Item("Value"), TransmitValuesRow.Item("WordDIReceiveID"))
						Next
						' As in the A429 branch, only the first matching item supplies values.
						GoTo FoundM1553Values
					End If
				Next
			Next
		End If
' This label sits outside the If, so control arrives here either by the GoTo or by falling through
' when no 1553 fields were given.
FoundM1553Values:

		' The new ID is passed to ErrorCheck both as the result and as the row ID.
		ErrorCheck(Output, DATAACCESSMETHOD.Add, "TransmitItem", Output, False, -1)

		Return Output
	End Function
	''' <summary>
	''' Decides which branch runs from the stored row, not from the new arguments. A 1553 item stays
	''' on the 1553 path even if a label is passed in.
	''' </summary>
	Public Function Update_TransmitItem(ByVal ID As Int64, ByVal SetID As Int64, ByVal MinorCycleID As Int64, ByVal Comment As String, ByVal SDI As String, ByVal SSM As String, ByVal LabelID As Int64, ByVal MsgSourceID As Int64, ByVal MsgDestinationID As Int64, ByVal WordCount As Integer, ByVal Bus As String, ByVal Parity As String) As Int64

		Dim Output As Int64
		Dim CurrentMsgSourceID, CurrentMsgDestinationID As Int64

		Dim ModeCode As MODE_CODES = WordCount
        Dim TransmitItemRow As DataRow = m_DataAccess.GetRow(TABLENAME.TRANSMITITEM, ID)

        ' A null LabelID on the stored item means it has no A429 label, so this branch handles
        ' the 1553 fields.
        If IsDBNull(TransmitItemRow.Item("LabelID")) And Not IsA717() Then
            Dim MinorCycleRows As DataRow()
            Dim TransmitItemsRows As DataRow()
            Dim TransmitValuesRows As DataRow()
            Dim MinorCycleRow As DataRow
            Dim TransmitItemsRow As DataRow
            Dim TransmitValuesRow As DataRow
            Dim SetDataRow As DataRow

            SetDataRow = GetRow(TABLENAME.TIMINGSET, SetID)

            ' Null source or destination becomes -1 so that the stored item's old time can be
            ' computed with the same call used for new values.
            If IsDBNull(TransmitItemRow.Item("MsgSourceID")) Then
                CurrentMsgSourceID = -1
            Else
                CurrentMsgSourceID = TransmitItemRow.Item("MsgSourceID")
            End If
            If IsDBNull(TransmitItemRow.Item("MsgDestinationID")) Then
                CurrentMsgDestinationID = -1
            Else
                CurrentMsgDestinationID = TransmitItemRow.Item("MsgDestinationID")
            End If

            ' The item's old cost is taken out before its new cost is added, so an item is never
            ' counted twice. For example, Period 1000, 950 used, an old cost of 100 and a new cost
            ' of 120 gives 970, which is allowed.
            If SetDataRow.Item("Period") < GetM1553UsedMCPeriod(MinorCycleID, -1) - GetM1553TransmitItemTime(SetID, _
                               CurrentMsgSourceID, CurrentMsgDestinationID, TransmitItemRow.Item("WordCount")) + GetM1553TransmitItemTime(SetID, MsgSourceID, MsgDestinationID, WordCount) Then
                m_ErrorText = "You cannot update this transmit item with the current number of words, as the set's minor cycle period is too small."
                Return -1
            End If

            ' Values are rebuilt only when source, destination or word count changes. Nulls are
            ' compared as -1, so null against -1 counts as no change.
            If ((IsDBNull(TransmitItemRow.Item("MsgSourceID")) And MsgSourceID <> -1) Or (Not IsDBNull(TransmitItemRow.Item("MsgSourceID")) AndAlso TransmitItemRow.Item("MsgSourceID") <> MsgSourceID)) Or ((IsDBNull(TransmitItemRow.Item("MsgDestinationID")) And MsgDestinationID <> -1) Or (Not IsDBNull(TransmitItemRow.Item("MsgDestinationID")) AndAlso TransmitItemRow.Item("MsgDestinationID") <> MsgDestinationID)) Or TransmitItemRow.Item("WordCount") <> WordCount Then
                ' Delete the existing transmit values and recreate them for this transmit item.
                TransmitValuesRows = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, ID, "")
                For Each TransmitValuesRow In TransmitValuesRows
                    m_DataAccess.DeleteRow(TABLENAME.TRANSMITVALUE, TransmitValuesRow.Item("ID"))
                Next

                ' Copies values from the first item in the set whose source, destination and word
                ' count equal the new ones, keeping values shared among matching 1553 items.
                MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
                For Each MinorCycleRow In MinorCycleRows
                    TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
                    For Each TransmitItemsRow In TransmitItemsRows
                        If ((IsDBNull(TransmitItemsRow.Item("MsgSourceID")) And MsgSourceID = -1) Or (Not IsDBNull(TransmitItemsRow.Item("MsgSourceID")) AndAlso TransmitItemsRow.Item("MsgSourceID") = MsgSourceID)) And ((IsDBNull(TransmitItemsRow.Item("MsgDestinationID")) And MsgDestinationID = -1) Or (Not IsDBNull(TransmitItemsRow.Item("MsgDestinationID")) AndAlso TransmitItemsRow.Item("MsgDestinationID") = MsgDestinationID)) And TransmitItemsRow.Item("WordCount") = WordCount Then

                            'Found the link so update the transmit value pointer.
                            TransmitValuesRows = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, TransmitItemsRow.Item("ID"), "")
                            For Each TransmitValuesRow In TransmitValuesRows
                                m_DataAccess.Add_TransmitValue(BUSTYPE.MILSTD1553, ID, TransmitValuesRow.Item("Value"), TransmitValuesRow.Item("WordDIReceiveID"))
                            Next
                            GoTo FoundM1553Link
                        End If
                    Next

                Next
FoundM1553Link:
            End If
        ElseIf Not IsDBNull(TransmitItemRow.Item("LabelID")) AndAlso (LabelID <> TransmitItemRow.Item("LabelID") Or SDI <> TransmitItemRow.Item("SDI") Or Parity <> TransmitItemRow.Item("Parity") Or SSM <> TransmitItemRow.Item("SSM")) Then
            Dim MinorCycleRows As DataRow()
            Dim TransmitItemsRows As DataRow()
            Dim TransmitValuesRows As DataRow()
            Dim MinorCycleRow As DataRow
            Dim TransmitItemsRow As DataRow
            Dim TransmitValuesRow As DataRow

            ' Values are only rebuilt when the label or SDI change; a change of SSM or parity
            ' alone keeps them.
            If LabelID <> TransmitItemRow.Item("LabelID") Or SDI <> TransmitItemRow.Item("SDI") Then
                ' Delete the existing transmit values and recreate them for this transmit item.
                TransmitValuesRows = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, ID, "")
                For Each TransmitValuesRow In TransmitValuesRows
                    m_DataAccess.DeleteRow(TABLENAME.TRANSMITVALUE, TransmitValuesRow.Item("ID"))
                Next

                ' Looks up the first item in the set that already uses the new label and SDI and
                ' copies its values onto this item.
                MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
                For Each MinorCycleRow In MinorCycleRows
                    TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
                    For Each TransmitItemsRow In TransmitItemsRows
                        If (Not IsDBNull(TransmitItemsRow.Item("LabelID")) AndAlso TransmitItemsRow.Item("LabelID") = LabelID) And TransmitItemsRow.Item("SDI") = SDI Then

                            'Found the link so update the transmit value pointer.
                            TransmitValuesRows = m_DataAccess.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, TransmitItemsRow.Item("ID"), "")
                            For Each TransmitValuesRow In TransmitValuesRows
                                m_DataAccess.Add_TransmitValue(BUSTYPE.ARINC429, ID, TransmitValuesRow.Item("Value"), TransmitValuesRow.Item("LabelDIReceiveID"))
                            Next
                            GoTo FoundA429Link
                        End If
                    Next
                Next
FoundA429Link:
            End If

            ' The SSM is pushed to every item in the set with the new label and SDI, keeping the
            ' SSM the same across all of them.
            If SSM <> TransmitItemRow.Item("SSM") Then
                ' Now update all the SSM items for the specified label in the whole set.
                MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
                For Each MinorCycleRow In MinorCycleRows
                    TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
                    For Each TransmitItemsRow In TransmitItemsRows
                        If Not IsDBNull(TransmitItemsRow.Item("LabelID")) AndAlso TransmitItemsRow.Item("LabelID") = LabelID And TransmitItemsRow.Item("SDI") = SDI = True Then

                            ' Now fill in the SSM as required.
                            m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "SSM", TransmitItemsRow.Item("ID"), SSM)
                        End If
                    Next
                Next
            End If

            ' Parity is spread by the same set-wide rule, and only when it differs from the stored
            ' value.
            If Parity <> TransmitItemRow.Item("Parity") Then
                ' Now update all the Parity items for the specified label in the whole set.
                MinorCycleRows = m_DataAccess.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, SetID, "")
                For Each MinorCycleRow In MinorCycleRows
                    TransmitItemsRows = m_DataAccess.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, MinorCycleRow.Item("ID"), "")
                    For Each TransmitItemsRow In TransmitItemsRows
                        If Not IsDBNull(TransmitItemsRow.Item("LabelID")) AndAlso TransmitItemsRow.Item("LabelID") = LabelID And TransmitItemsRow.Item("SDI") = SDI = True Then

                            ' Now fill in the Parity as required.
                            m_DataAccess.UpdateSingleField(TABLENAME.TRANSMITITEM, "Parity", TransmitItemsRow.Item("ID"), Parity)
                        End If
                    Next
                Next
            End If
        End If
        ' Keeps the stored Index, so the item keeps its place while its name is rebuilt from the
        ' new fields. This write comes after the value and set-wide changes above.
        Output = m_DataAccess.Update_TransmitItem(ID, MinorCycleID, GetTransmitItemName(TransmitItemRow.Item("Index"), SDI, LabelID, MsgSourceID, MsgDestinationID, WordCount, ModeCode), Comment, SDI, SSM, LabelID, MsgSourceID, MsgDestinationID, WordCount, Bus, Parity)

        ' ErrorCheck is not reached when the 1553 period check has already returned -1.
        ErrorCheck(Output, DATAACCESSMETHOD.Update, "TransmitItem", ID, False, -1)

        Return Output

    End Function
End Class
