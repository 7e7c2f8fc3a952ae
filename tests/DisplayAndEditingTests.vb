''' <summary>
''' Checks the package's display definition, its editing calls and its queries through public
''' methods, one behaviour per test. xUnit builds a new instance for each test, so each test gets
''' its own package from the constructor and its own event list. The constructor's handler turns
''' every Data_Changed event into "action table ID parentID". Tests clear that list just before the
''' step whose events they compare exactly. Sibling Index values are read back after adds, moves and
''' deletes. The MessageBoxCloser test checks both answers when a label with transmit items leaves a
''' Tx channel, and LastError reads empty on a second read.
''' </summary>
Public Class DisplayAndEditingTests

    Private pkg As New Package("Zenrilin")
    Private Events As New List(Of String)

    Public Sub New()
        pkg.CreateNew("Edit", "", "", "", "", "", 0, False, False, "")
        AddHandler pkg.Data_Changed, Sub(Action, Table, ID, FullRefresh, ParentID) Events.Add(Action.ToString() & " " & Table.ToString() & " " & ID & " " & ParentID)
    End Sub

    Private Function AddPageItem(ByVal PageID As Long, ByVal Bus As BUSTYPE, ByVal ReceiveID As Long, ByVal Name As String) As Long
        Return pkg.Add_PageItem(PageID, Bus, ReceiveID, Name, "", "Text", "", "", "", True, True, False, "", "", False, False, False, "", "", "", "")
    End Function

    Private Function Index(ByVal Table As TABLENAME, ByVal ID As Long) As Long
        Return pkg.GetRow(Table, ID)("Index")
    End Function

    <Fact>
    Public Sub DisplayDefinition_PageGroupsPagesAndItems()
        Dim channel As Long = pkg.Add_Channel("RX1", "Rx", "", 12.5, 10, "", "", "")
        Dim label As Long = pkg.Add_Label(channel, "ALT", "203", 0, False, "", "", "", "", "", "", False)
        Dim item As Long = pkg.Add_LabelDataItem(label, "ALT", "BNR", "", 28, 1, 17, 1, "", "", "", 0)
        Dim receive As Long = pkg.GetChildRows(TABLENAME.LABELDATAITEM, TABLENAME.LABELDIRECEIVE, item)(0)("ID")

        Assert.Equal("Edit Display Def", pkg.GetDisplayDef()("Name"))
        Dim g1 As Long = pkg.Add_PageGroup("G1", "")
        Dim g2 As Long = pkg.Add_PageGroup("G2", "")
        Dim p1 As Long = pkg.Add_Page(g1, "P1", "", "", "", "")
        Dim p2 As Long = pkg.Add_Page(g1, "P2", "", "", "", "")
        Dim i1 As Long = AddPageItem(p1, BUSTYPE.ARINC429, receive, "I1")
        Dim i2 As Long = AddPageItem(p1, BUSTYPE.NONE, -1, "I2")
        Assert.Equal(1L, Index(TABLENAME.PAGEGROUP, g2))
        Assert.Equal(1L, Index(TABLENAME.PAGE, p2))
        Assert.Equal(1L, Index(TABLENAME.PAGEITEM, i2))
        Assert.Equal(receive, pkg.GetRow(TABLENAME.PAGEITEM, i1)("LabelDIReceiveID"))
        Assert.True(IsDBNull(pkg.GetRow(TABLENAME.PAGEITEM, i1)("WordDIReceiveID")))

        Assert.Equal(0L, pkg.Update_PageGroup(g1, "Group", ""))
        Assert.Equal(0L, pkg.Update_Page(p1, g1, "Page", "Red", "", "", ""))
        Assert.Equal(0L, pkg.Update_PageItem(i2, p1, BUSTYPE.ARINC429, receive, "Item", "", "Text", "", "", "", True, True, False, "", "", False, False, False, "", "", "", ""))
        Assert.Equal(receive, pkg.GetRow(TABLENAME.PAGEITEM, i2)("LabelDIReceiveID"))

        Events.Clear()
        pkg.UpdatePageItemLock(i2, True)
        Assert.True(pkg.GetRow(TABLENAME.PAGEITEM, i2)("Locked"))
        Assert.Empty(Events)

        Assert.Equal(0L, pkg.Delete_PageItem(i1))
        Assert.Equal(0L, Index(TABLENAME.PAGEITEM, i2))
        Assert.Equal(0L, pkg.Delete_Page(p1))
        Assert.Equal(0L, Index(TABLENAME.PAGE, p2))
        Assert.Equal(0L, pkg.Delete_PageGroup(g1))
        Assert.Equal(0L, Index(TABLENAME.PAGEGROUP, g2))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.PAGE))
    End Sub

    <Fact>
    Public Sub Editing_RenamesMovesAndCopies()
        pkg.UpdateEntityName(TABLENAME.PACKAGE, pkg.ID, "Renamed")
        Assert.Equal("Renamed", pkg.PackageName)

        ' Move up and down among siblings; nothing moves past either end.
        Dim group As Long = pkg.Add_PageGroup("G", "")
        Dim a As Long = pkg.Add_Page(group, "A", "", "", "", "")
        Dim b As Long = pkg.Add_Page(group, "B", "", "", "", "")
        Dim c As Long = pkg.Add_Page(group, "C", "", "", "", "")
        pkg.UpdateEntityIndex(TABLENAME.PAGE, c, 1, True)
        Assert.Equal({0L, 2L, 1L}, {Index(TABLENAME.PAGE, a), Index(TABLENAME.PAGE, b), Index(TABLENAME.PAGE, c)})
        pkg.UpdateEntityIndex(TABLENAME.PAGE, a, 1, False)
        Assert.Equal({1L, 2L, 0L}, {Index(TABLENAME.PAGE, a), Index(TABLENAME.PAGE, b), Index(TABLENAME.PAGE, c)})
        pkg.UpdateEntityIndex(TABLENAME.PAGE, c, -1, True)
        pkg.UpdateEntityIndex(TABLENAME.PAGE, b, 3, False)
        Assert.Equal({1L, 2L, 0L}, {Index(TABLENAME.PAGE, a), Index(TABLENAME.PAGE, b), Index(TABLENAME.PAGE, c)})

        ' Move a page item and a page to another parent, at the end of its children.
        Dim other As Long = pkg.Add_PageGroup("H", "")
        Dim item As Long = AddPageItem(a, BUSTYPE.NONE, -1, "I")
        AddPageItem(b, BUSTYPE.NONE, -1, "J")
        Events.Clear()
        pkg.UpdateParentID(TABLENAME.PAGEITEM, item, b)
        Assert.Equal(b, pkg.GetParentRow(TABLENAME.PAGEITEM, item)("ID"))
        Assert.Equal(1L, Index(TABLENAME.PAGEITEM, item))
        Assert.Equal({"Delete PAGEITEM " & item & " " & a, "Add PAGEITEM " & item & " " & b}, Events.ToArray())
        pkg.UpdateParentID(TABLENAME.PAGE, b, other)
        Assert.Equal(other, pkg.GetParentRow(TABLENAME.PAGE, b)("ID"))

        ' Copy a page with its items.
        Dim copy As Long = pkg.CopyRow(TABLENAME.PAGE, b, group)
        Assert.Equal("B", pkg.GetRow(TABLENAME.PAGE, copy)("Name"))
        Assert.Equal(2, pkg.GetChildRows(TABLENAME.PAGE, TABLENAME.PAGEITEM, copy).Length)
    End Sub

    <Fact>
    Public Sub MovingAndCopyingDefinitions_KeepTheirRules()
        Dim rx As Long = pkg.Add_Channel("RX1", "Rx", "", 12.5, 10, "", "", "")
        Dim rx2 As Long = pkg.Add_Channel("RX2", "Rx", "", 12.5, 10, "", "", "")
        Dim label As Long = pkg.Add_Label(rx, "ALT", "203", 0, False, "", "", "", "", "", "", False)
        pkg.Add_LabelDataItem(label, "ALT", "BNR", "", 28, 1, 17, 1, "", "", "", 0)
        pkg.Add_Label(rx2, "HGT", "203", 0, False, "", "", "", "", "", "", False)
        Assert.Equal(-1L, pkg.UpdateParentID(TABLENAME.LABEL, label, rx2))
        Assert.Contains("duplicate Label definitions (203)", pkg.LastError)

        ' A label moves, and is copied with its data items, to a channel without its octal.
        Dim rx3 As Long = pkg.Add_Channel("RX3", "Rx", "", 12.5, 10, "", "", "")
        Dim moved As Long = pkg.Add_Label(rx, "SPD", "206", 0, False, "", "", "", "", "", "", False)
        pkg.UpdateParentID(TABLENAME.LABEL, moved, rx3)
        Assert.Equal(rx3, pkg.GetParentRow(TABLENAME.LABEL, moved)("ID"))
        Dim copy As Long = pkg.CopyRow(TABLENAME.LABEL, label, rx3)
        Assert.Equal("ALT", pkg.GetChildRows(TABLENAME.LABEL, TABLENAME.LABELDATAITEM, copy)(0)("Name"))

        pkg.Add_MILSTD1553(True, False, False, 1)
        Dim rt As Long = pkg.Add_RT("INS", "", 1)
        Dim msg As Long = pkg.Add_Message(rt, "NAV", "Tx", "", 1, False)
        Dim word As Long = pkg.Add_Word(msg, "LAT", "", 0, False)
        pkg.Add_WordDataItem(word, "LAT", "", "", 0, 1, 1, 0, "", "", "", 0)
        Dim msgCopy As Long = pkg.CopyRow(TABLENAME.MESSAGE, msg, pkg.Add_RT("INS2", "", 2))
        Assert.Equal("MIL-STD 1553 > INS2 (2) > NAV (1) > LAT (0) > LAT", pkg.GetParentage(TABLENAME.WORDDATAITEM, pkg.GetRows(TABLENAME.WORDDATAITEM, "", "ID DESC")(0)("ID")))
        Assert.Equal(-1L, pkg.UpdateParentID(TABLENAME.WORD, pkg.GetChildRows(TABLENAME.MESSAGE, TABLENAME.WORD, msgCopy)(0)("ID"), msg))
        Assert.Contains("duplicate Word definitions (0)", pkg.LastError)

        Dim bc As Long = pkg.GetMILSTD1553()("TransmissionDefID")
        Dim s1 As Long = pkg.Add_Set(bc, "S1", 10, True, "", 4, "Odd")
        Dim s2 As Long = pkg.Add_Set(bc, "S2", 10, False, "", 4, "Odd")
        Dim cycle As Long = pkg.Add_MinorCycle(s1, "M1")
        pkg.Add_TransmitItem(s1, cycle, "", "", "", -1, msg, -1, 2, "A", "Odd")
        pkg.Add_MinorCycle(s2, "N1")
        pkg.UpdateParentID(TABLENAME.MINORCYCLE, cycle, s2)
        Assert.Equal(1L, Index(TABLENAME.MINORCYCLE, cycle))
        Dim setCopy As Long = pkg.CopyRow(TABLENAME.TIMINGSET, s2, bc)
        Assert.Equal("Copy of S2", pkg.GetRow(TABLENAME.TIMINGSET, setCopy)("Name"))
        Dim cycles() As DataRow = pkg.GetChildRows(TABLENAME.TIMINGSET, TABLENAME.MINORCYCLE, setCopy, "Index")
        Assert.Equal(2, cycles.Length)
        Assert.Single(pkg.GetChildRows(TABLENAME.MINORCYCLE, TABLENAME.TRANSMITITEM, cycles(1)("ID")))
    End Sub

    <Fact>
    Public Sub MovingALabelOffATransmittingChannel_AsksFirst()
        Dim tx As Long = pkg.Add_Channel("TX1", "Tx", "", 100, 10, "", "", "")
        Dim rx As Long = pkg.Add_Channel("RX1", "Rx", "", 12.5, 10, "", "", "")
        Dim label As Long = pkg.Add_Label(tx, "ALT", "203", 0, False, "", "", "", "", "", "", False)
        Dim s As Long = pkg.Add_Set(pkg.GetRow(TABLENAME.CHANNEL, tx)("TransmissionDefID"), "S", 100, True, "", 4, "Odd")
        pkg.Add_TransmitItem(s, pkg.Add_MinorCycle(s, "M"), "", "", "", label, -1, -1, 0, "", "Odd")

        Dim No As New MessageBoxCloser(Nothing, DialogResult.No)
        Assert.Equal(-1L, pkg.UpdateParentID(TABLENAME.LABEL, label, rx))
        No.Stop()
        Assert.Equal(1, No.Closed)
        Assert.Equal(tx, pkg.GetParentRow(TABLENAME.LABEL, label)("ID"))
        Assert.Equal("", pkg.LastError)

        Dim Yes As New MessageBoxCloser(Nothing, DialogResult.Yes)
        pkg.UpdateParentID(TABLENAME.LABEL, label, rx)
        Yes.Stop()
        Assert.Equal(rx, pkg.GetParentRow(TABLENAME.LABEL, label)("ID"))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.TRANSMITITEM))
    End Sub

    <Fact>
    Public Sub Queries_FindRowsParentsAndNames()
        Dim ch As Long = pkg.Add_Channel("CH1", "Rx", "", 12.5, 10, "", "", "")
        Dim alt As Long = pkg.Add_Label(ch, "ALT", "203", 0, False, "", "", "", "", "", "", False)
        pkg.Add_Label(ch, "SPD", "206", 0, False, "", "", "", "", "", "", False)
        Dim item As Long = pkg.Add_LabelDataItem(alt, "ALT", "BNR", "", 28, 1, 17, 1, "", "", "", 0)

        Assert.Equal("ALT", pkg.GetRow(TABLENAME.LABEL, alt)("Name"))
        Assert.Null(pkg.GetRow(TABLENAME.LABEL, 99))
        Assert.Equal("SPD", pkg.GetRows(TABLENAME.LABEL, "Octal > '203'")(0)("Name"))
        Assert.Equal("SPD", pkg.GetRows(TABLENAME.LABEL, "", "Octal DESC")(0)("Name"))
        Assert.Equal(2, pkg.GetChildRows(TABLENAME.CHANNEL, TABLENAME.LABEL, ch).Length)
        Assert.Equal(1L, pkg.GetRowCount(TABLENAME.LABEL, "Octal = '206'"))
        Assert.Equal(ch, pkg.GetParentRow(TABLENAME.LABEL, alt)("ID"))
        Assert.Equal("ARINC 429 > CH1 > ALT (203)", pkg.GetParentage(TABLENAME.LABEL, alt))
        Assert.Equal("ALT (203)", pkg.GetParentage(TABLENAME.LABEL, alt, False, "", False))
        Assert.Equal("", pkg.GetParentage(TABLENAME.LABEL, 99))
        Assert.Equal("", pkg.GetParentage(TABLENAME.ARINC429, pkg.GetARINC429()("ID"), False))
        Assert.Equal("Rx", pkg.GetFlow(TABLENAME.LABELDATAITEM, item))
        Assert.Equal(TABLENAME.TIMINGSET, pkg.ResolveTableName("Set"))
        Assert.Equal(CType(0, TABLENAME), pkg.ResolveTableName("Nothing"))
        Assert.Equal("TRANSMIT VECTOR WORD", pkg.GetModeCodeText(MODE_CODES.TRANSMIT_VECTOR_WORD))

        pkg.Add_MILSTD1553(False, False, False, 1)
        Dim msg As Long = pkg.Add_Message(pkg.Add_RT("INS", "", 4), "NAV", "Tx", "", 9, False)
        Dim flow As String = ""
        Assert.Equal("MIL-STD 1553 > INS (4) > NAV (9)", pkg.GetParentage(TABLENAME.MESSAGE, msg, True, flow))
        Assert.Equal("Tx", flow)

        ' A message with an empty flow passes the walk on to its parents, which have none.
        Dim word As Long = pkg.Add_Word(pkg.Add_Message(pkg.GetParentRow(TABLENAME.MESSAGE, msg)("ID"), "SPARE", "", "", 10, False), "W", "", 0, False)
        Dim walk As Task(Of String) = Task.Run(Function() pkg.GetFlow(TABLENAME.WORD, word))
        Assert.True(walk.Wait(5000))
        Assert.Equal("", walk.Result)
    End Sub

    <Fact>
    Public Sub Changes_RaiseDataChanged_FailuresLeaveLastError()
        Dim ch As Long = pkg.Add_Channel("CH1", "Rx", "", 12.5, 10, "", "", "")
        Dim label As Long = pkg.Add_Label(ch, "ALT", "203", 0, False, "", "", "", "", "", "", False)
        Assert.Equal({"Add CHANNEL " & ch & " -1", "Add LABEL " & label & " -1"}, Events.ToArray())

        Events.Clear()
        Assert.Equal(-1L, pkg.Add_Label(ch, "ALT", "203", 0, False, "", "", "", "", "", "", False))
        Assert.Empty(Events)
        Assert.Contains("(203)", pkg.LastError)
        Assert.Equal("", pkg.LastError)

        pkg.EventsEnabled = False
        pkg.Delete_Label(label)
        Assert.Empty(Events)
        pkg.EventsEnabled = True
        pkg.Delete_Channel(ch)
        Assert.Equal({"Delete CHANNEL -1 -1"}, Events.ToArray())
    End Sub

End Class
