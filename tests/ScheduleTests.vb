''' <summary>
''' Checks the scheduling part of a package on a fixture built in the constructor. It covers bus
''' controller timing sets with minor cycles and MIL-STD 1553 transmit items, ARINC 429 sets that
''' transmit labels, the check that a set's period holds its items, and RT emulator RTs, sets and
''' transmit items. Values to transmit sit under items as TRANSMITVALUE or RTEMTRANSMITVALUE rows,
''' each tied to a data item's receive row. The tests verify Active flags, Index renumbering after
''' deletes, generated item names, and -1 refusals with their LastError text.
''' </summary>
Public Class ScheduleTests

    Private pkg As New Package("Zenrilin")
    Private SourceRT, Source, Destination, Other, Word, Channel, Label As Long

    ''' <summary>
    ''' xUnit makes a new instance for each Fact, so every test starts from this fixture. It holds
    ''' RT INS (1) with Tx messages NAV at sub-address 1 and AUX at 2, RT DSP (2) with Rx message
    ''' SHOW at 2, a word LAT on NAV, and channel TX1 with label ALT 203.
    ''' </summary>
    Public Sub New()
        pkg.CreateNew("Schedules", "", "", "", "", "", 0, False, False, "")
        pkg.Add_MILSTD1553(True, True, False, 1)
        SourceRT = pkg.Add_RT("INS", "", 1)
        Source = pkg.Add_Message(SourceRT, "NAV", "Tx", "", 1, False)
        Other = pkg.Add_Message(SourceRT, "AUX", "Tx", "", 2, False)
        Destination = pkg.Add_Message(pkg.Add_RT("DSP", "", 2), "SHOW", "Rx", "", 2, False)
        Word = pkg.Add_Word(Source, "LAT", "", 0, False)
        Channel = pkg.Add_Channel("TX1", "Tx", "High", 100, 10, "", "", "")
        Label = pkg.Add_Label(Channel, "ALT", "203", 0, True, "", "", "", "", "", "", False)
    End Sub

    ''' <summary>
    ''' Reads the Active flag of a row, for timing sets and RT emulator sets alike.
    ''' </summary>
    Private Function Active(ByVal Table As TABLENAME, ByVal ID As Long) As Boolean
        Return pkg.GetRow(Table, ID)("Active")
    End Function

    <Fact>
    Public Sub BusControllerSets_CycleAndTransmitItems()
        Dim bc As Long = pkg.GetMILSTD1553()("TransmissionDefID")
        Dim s1 As Long = pkg.Add_Set(bc, "S1", 10, True, "", 4, "Odd")
        Dim s2 As Long = pkg.Add_Set(bc, "S2", 10, True, "", 4, "Odd")
        ' A new set starts inactive until Update_SetActiveSet picks it, which also clears the flag
        ' on the other set.
        Assert.False(Active(TABLENAME.TIMINGSET, s1))
        pkg.Update_SetActiveSet(bc, s1)
        Assert.True(Active(TABLENAME.TIMINGSET, s1))
        Assert.False(Active(TABLENAME.TIMINGSET, s2))

        Dim m1 As Long = pkg.Add_MinorCycle(s1, "M1")
        Dim m2 As Long = pkg.Add_MinorCycle(s1, "M2")
        ' Minor cycles are indexed from 0 in the order they are added, so the second one is 1.
        Assert.Equal(1L, pkg.GetRow(TABLENAME.MINORCYCLE, m2)("Index"))
        Dim item As Long = pkg.Add_TransmitItem(s1, m1, "", "", "", -1, Source, Destination, 4, "A", "Odd")
        ' Each end is named as message (RT/sub-address/count), where the count is the one passed
        ' to Add_TransmitItem: 4 here, and 2 after the update below.
        Assert.Equal("NAV (1/1/4) -> SHOW (2/2/4)", pkg.GetRow(TABLENAME.TRANSMITITEM, item)("Name"))

        Dim receive As Long = pkg.GetChildRows(TABLENAME.WORDDATAITEM, TABLENAME.WORDDIRECEIVE, pkg.Add_WordDataItem(Word, "D", "", "", 0, 1, 1, 0, "", "", "", 0))(0)("ID")
        ' The value is found by set, source, destination and count, not by item ID, and it lands
        ' on the matching item.
        Assert.NotEqual(-1L, pkg.Add_MILSTD1553TransmitValue(s1, Source, Destination, 4, "1234", receive))
        Assert.Equal("1234", pkg.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, item)(0)("Value"))
        pkg.Clear_MILSTD1553TransmitValues(s1, Source, Destination, 4)
        Assert.Empty(pkg.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, item))

        ' A source or destination of -1 stands for the bus controller, which the name shows as BC.
        Assert.Equal(0L, pkg.Update_TransmitItem(item, s1, m1, "", "", "", -1, Source, -1, 2, "B", "Odd"))
        Assert.Equal("NAV (1/1/2) -> BC", pkg.GetRow(TABLENAME.TRANSMITITEM, item)("Name"))
        Dim second As Long = pkg.Add_TransmitItem(s1, m1, "", "", "", -1, -1, Destination, 1, "A", "Odd")
        Assert.Equal("BC -> SHOW (2/2/1)", pkg.GetRow(TABLENAME.TRANSMITITEM, second)("Name"))
        Assert.Equal(0L, pkg.Delete_TransmitItem(item))
        ' Deleting the item at index 0 moves the remaining item down to 0, and deleting m1 does
        ' the same for minor cycles.
        Assert.Equal(0L, pkg.GetRow(TABLENAME.TRANSMITITEM, second)("Index"))

        Assert.Equal(0L, pkg.Update_MinorCycle(m2, s1, "Second"))
        Assert.Equal(0L, pkg.Delete_MinorCycle(m1))
        Assert.Equal(0L, pkg.GetRow(TABLENAME.MINORCYCLE, m2)("Index"))

        ' A new item takes the values of a matching item in a later minor cycle.
        Dim later As Long = pkg.Add_MinorCycle(s1, "Later")
        pkg.Add_TransmitItem(s1, later, "", "", "", -1, Source, Destination, 4, "A", "Odd")
        pkg.Add_MILSTD1553TransmitValue(s1, Source, Destination, 4, "5678", receive)
        ' 5678 was stored on the item in the later cycle. The earlier item, added afterwards with
        ' the same source, destination and count, gets a copy of it.
        Dim early As Long = pkg.Add_TransmitItem(s1, m2, "", "", "", -1, Source, Destination, 4, "A", "Odd")
        Assert.Equal("5678", pkg.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, early)(0)("Value"))

        ' Deleting the active set makes the first one left active.
        Assert.Equal(0L, pkg.Delete_Set(s1))
        Assert.True(Active(TABLENAME.TIMINGSET, s2))
        Assert.Equal(0L, pkg.GetRow(TABLENAME.TIMINGSET, s2)("Index"))
    End Sub

    <Fact>
    Public Sub ARINC429Sets_TransmitLabelsWithTheirValues()
        ' A channel's transmission definition owns its ARINC 429 sets, as the record's
        ' TransmissionDefID owns the bus controller sets.
        Dim tx As Long = pkg.GetRow(TABLENAME.CHANNEL, Channel)("TransmissionDefID")
        Dim s As Long = pkg.Add_Set(tx, "A1", 100, True, "", 4, "Odd")
        Dim m As Long = pkg.Add_MinorCycle(s, "M1")
        Dim item As Long = pkg.Add_TransmitItem(s, m, "", "01", "", Label, -1, -1, 0, "", "Odd")
        ' ARINC 429 items are named label name (label number/SDI).
        Assert.Equal("ALT (203/01)", pkg.GetRow(TABLENAME.TRANSMITITEM, item)("Name"))

        Dim dataItem As Long = pkg.Add_LabelDataItem(Label, "ALT", "BNR", "", 28, 1, 17, 1, "", "", "", 0)
        ' Each receive row of the data item carries an SDI, and the test picks the row for 01.
        Dim receive As Long = pkg.GetRows(TABLENAME.LABELDIRECEIVE, "ID_0 = " & dataItem & " AND SDI = '01'")(0)("ID")
        Assert.NotEqual(-1L, pkg.Add_ARINC429TransmitValue(s, Label, "01", "5", receive))
        Assert.Single(pkg.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, item))

        ' A change of parity or SSM alone keeps the values and reaches the label's other items.
        Dim other As Long = pkg.Add_TransmitItem(s, m, "", "01", "", Label, -1, -1, 0, "", "Odd")
        Assert.Equal(0L, pkg.Update_TransmitItem(item, s, m, "", "01", "", Label, -1, -1, 0, "", "Even"))
        Assert.Single(pkg.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, item))
        ' Setting SSM 11 on item also gives other, the second item for the same label and SDI, SSM
        ' 11 and the Even parity.
        Assert.Equal(0L, pkg.Update_TransmitItem(item, s, m, "", "01", "11", Label, -1, -1, 0, "", "Even"))
        Assert.Equal({"11", "Even"}, {pkg.GetRow(TABLENAME.TRANSMITITEM, other)("SSM"), pkg.GetRow(TABLENAME.TRANSMITITEM, other)("Parity")})
        pkg.Clear_ARINC429TransmitValues(s, Label, "01")
        Assert.Empty(pkg.GetChildRows(TABLENAME.TRANSMITITEM, TABLENAME.TRANSMITVALUE, item))

        pkg.UpdateEntityName(TABLENAME.LABEL, Label, "HEIGHT")
        ' Renaming the label renames the transmit items built from it.
        Assert.Equal("HEIGHT (203/01)", pkg.GetRow(TABLENAME.TRANSMITITEM, item)("Name"))
    End Sub

    <Fact>
    Public Sub APeriodTheItemsDoNotFit_IsRefused()
        Dim bc As Long = pkg.GetMILSTD1553()("TransmissionDefID")
        Dim s As Long = pkg.Add_Set(bc, "S1", 1, True, "", 4, "Odd")
        Dim m As Long = pkg.Add_MinorCycle(s, "M1")
        ' 52 + 32 x 20 + 4 us = 0.696 ms fits in 1 ms, a second such item does not.
        Assert.NotEqual(-1L, pkg.Add_TransmitItem(s, m, "", "", "", -1, Source, -1, 32, "A", "Odd"))
        Assert.Equal(-1L, pkg.Add_TransmitItem(s, m, "", "", "", -1, Other, -1, 32, "A", "Odd"))
        Assert.Contains("period is too small", pkg.LastError)
        ' A bus controller set refuses 0.5 ms outright, with its own message rather than the fit
        ' message.
        Assert.Equal(-1L, pkg.Update_Set(s, "S1", 0.5, True, "", 4, "Odd"))
        Assert.Contains("invalid minor cycle period of 0.5ms", pkg.LastError)
        ' A fractional period is checked as it is: items of 2.14 ms fit in 2.5 ms.
        Dim f As Long = pkg.Add_Set(bc, "S2", 3, True, "", 4, "Odd")
        Dim fm As Long = pkg.Add_MinorCycle(f, "M1")
        pkg.Add_TransmitItem(f, fm, "", "", "", -1, Source, -1, 32, "A", "Odd")
        pkg.Add_TransmitItem(f, fm, "", "", "", -1, Other, -1, 32, "A", "Odd")
        pkg.Add_TransmitItem(f, fm, "", "", "", -1, Source, Destination, 32, "A", "Odd")
        ' The three items take 0.696 + 0.696 + 0.748 ms, the last being the RT-to-RT transfer, so
        ' 2.5 ms is accepted.
        Assert.NotEqual(-1L, pkg.Update_Set(f, "S2", 2.5, True, "", 4, "Odd"))

        Dim tx As Long = pkg.GetRow(TABLENAME.CHANNEL, Channel)("TransmissionDefID")
        Dim a As Long = pkg.Add_Set(tx, "A1", 0.5, True, "", 4, "Odd")
        Dim am As Long = pkg.Add_MinorCycle(a, "M1")
        Assert.NotEqual(-1L, pkg.Add_TransmitItem(a, am, "", "", "", Label, -1, -1, 0, "", "Odd"))
        ' An ARINC 429 set accepts 0.5 ms, which a bus controller set refuses, but it refuses 0.3
        ' ms.
        Assert.Equal(-1L, pkg.Update_Set(a, "A1", 0.3, True, "", 4, "Odd"))
        Assert.Contains("invalid minor cycle period", pkg.LastError)

        ' Deleting a message takes its transmit items with it.
        pkg.Delete_Message(Source)
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.TRANSMITITEM, "MsgSourceID = " & Source))
    End Sub

    <Fact>
    Public Sub RTEmulation_RTsSetsAndTransmitItems()
        Dim def As Long = pkg.GetMILSTD1553()("RTemDefID")
        ' The emulated RT takes its name from RT INS, and a second emulation of the same RT is
        ' refused.
        Dim rt As Long = pkg.Add_RTemRT(def, SourceRT, 0, 0, "", 0, False)
        Assert.Equal("INS", pkg.GetRow(TABLENAME.RTEMRT, rt)("Name"))
        Assert.Equal(-1L, pkg.Add_RTemRT(def, SourceRT, 0, 0, "", 0, False))
        Assert.Contains("already been defined for emulation", pkg.LastError)
        Assert.Equal(0L, pkg.Update_RTemRT(rt, def, SourceRT, 1, 0, "changed", 0, True))

        Dim s1 As Long = pkg.Add_RTemSet(rt, "Set 1", True, "")
        Dim s2 As Long = pkg.Add_RTemSet(rt, "Set 2", True, "")
        Assert.False(Active(TABLENAME.RTEMSET, s1))
        pkg.Update_SetActiveRTemSet(rt, s1)
        Assert.True(Active(TABLENAME.RTEMSET, s1))
        Assert.False(Active(TABLENAME.RTEMSET, s2))
        Assert.Equal(0L, pkg.Update_RTemSet(s2, "Second", False, ""))

        ' An emulator item is named after its message. Two items in one set may not use the same
        ' sub-address, whether on Add or on Update.
        Dim item As Long = pkg.Add_RTemTransmitItem(s1, Source, 3, "")
        Assert.Equal("NAV", pkg.GetRow(TABLENAME.RTEMTRANSMITITEM, item)("Name"))
        Dim auxItem As Long = pkg.Add_RTemTransmitItem(s1, Other, 3, "")
        Assert.Equal(-1L, pkg.Add_RTemTransmitItem(s1, Source, 3, ""))
        Assert.Contains("already defined the data on this subaddress (1)", pkg.LastError)
        Assert.Equal(-1L, pkg.Update_RTemTransmitItem(auxItem, s1, Source, 3, ""))
        Assert.Contains("already defined the data on this subaddress (1)", pkg.LastError)
        ' SHOW belongs to RT DSP, not to the emulated RT INS, and the test expects it to be
        ' refused.
        Assert.Equal(-1L, pkg.Add_RTemTransmitItem(s2, Destination, 3, ""))

        Dim receive As Long = pkg.GetChildRows(TABLENAME.WORDDATAITEM, TABLENAME.WORDDIRECEIVE, pkg.Add_WordDataItem(Word, "D", "", "", 0, 1, 1, 0, "", "", "", 0))(0)("ID")
        Assert.NotEqual(-1L, pkg.Add_RTemTransmitValue(item, receive, "Odd", "7"))
        Assert.Equal(0L, pkg.Clear_RTemTransmitValues(item))
        Assert.Empty(pkg.GetChildRows(TABLENAME.RTEMTRANSMITITEM, TABLENAME.RTEMTRANSMITVALUE, item))
        Assert.Equal(0L, pkg.Delete_RTemTransmitItem(auxItem))

        ' Deleting the active set makes s2 active, and deleting the emulated RT removes its
        ' remaining sets.
        Assert.Equal(0L, pkg.Delete_RTemSet(s1))
        Assert.True(Active(TABLENAME.RTEMSET, s2))
        Assert.Equal(0L, pkg.Delete_RTemRT(rt))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.RTEMSET))
    End Sub

End Class
