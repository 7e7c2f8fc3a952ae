Imports System.IO

Public Class ARINC429Tests

    ''' <summary>
    ''' Each test builds its own package, so rows, IDs and LastError from one test never carry into
    ''' another.
    ''' </summary>
    Private Function NewPackage() As Package
        Dim pkg As New Package("Zenrilin")
        pkg.CreateNew("A429", "", "", "", "", "", 0, False, False, "")
        Return pkg
    End Function

    ''' <summary>
    ''' Every label gets the name "L" plus its octal and the same four letters A to D. The Labels
    ''' test reads these letters back as the names of the SDI values.
    ''' </summary>
    Private Function AddLabel(ByVal pkg As Package, ByVal ChannelID As Long, ByVal Octal As String, Optional ByVal SDISpecified As Boolean = False) As Long
        Return pkg.Add_Label(ChannelID, "L" & Octal, Octal, 0, SDISpecified, "", "", "A", "B", "C", "D", False)
    End Function

    <Fact>
    Public Sub Channels_AreNumberedPerFlow_AndTxChannelsGetATransmitter()
        Dim pkg As Package = NewPackage()
        Dim rx As Long = pkg.Add_Channel("RX1", "Rx", "Low", 12.5, 10, "", "", "")
        Dim tx As Long = pkg.Add_Channel("TX1", "Tx", "High", 100, 10, "", "", "")
        Dim tx2 As Long = pkg.Add_Channel("TX2", "Tx", "High", 100, 10, "", "", "")

        Assert.False(pkg.IsA717())
        ' RX1 is the first Rx channel and TX2 the second Tx channel, so numbering per flow gives 0
        ' and 1, where one count over all channels would give 0 and 2.
        Assert.Equal(0, pkg.GetRow(TABLENAME.CHANNEL, rx)("ChannelNo"))
        Assert.Equal(1, pkg.GetRow(TABLENAME.CHANNEL, tx2)("ChannelNo"))
        Assert.True(IsDBNull(pkg.GetRow(TABLENAME.CHANNEL, rx)("TransmissionDefID")))
        Dim defID As Long = pkg.GetRow(TABLENAME.CHANNEL, tx)("TransmissionDefID")
        ' The transmitter row is named from the bus, the channel name and "Transmitter".
        Assert.Equal("ARINC 429 TX1 Transmitter", pkg.GetRow(TABLENAME.TRANSMISSIONDEF, defID)("Name"))

        ' Rx to Tx gives the channel a transmitter, Tx to Rx takes it away.
        Assert.Equal(0L, pkg.Update_Channel(rx, "RX1", "Tx", "Low", 12.5, 10, "", "", ""))
        Assert.False(IsDBNull(pkg.GetRow(TABLENAME.CHANNEL, rx)("TransmissionDefID")))
        Assert.Equal(0L, pkg.Update_Channel(tx, "TX1", "Rx", "High", 100, 10, "", "", ""))
        ' GetRow gives Nothing for an ID that has no row, so this proves TX1's transmitter row was
        ' deleted, not just unlinked.
        Assert.Null(pkg.GetRow(TABLENAME.TRANSMISSIONDEF, defID))

        ' Transmission defs go 2 (TX1, TX2), then 3 when RX1 turns Tx, then 2 when TX1 turns Rx.
        ' Deleting TX2 takes its own def with it and leaves 1, the one RX1 got.
        pkg.Delete_Channel(tx2)
        Assert.Equal(2L, pkg.GetRowCount(TABLENAME.CHANNEL))
        Assert.Equal(1L, pkg.GetRowCount(TABLENAME.TRANSMISSIONDEF))

        ' Removing the ARINC 429 definition also removes all its channels.
        pkg.Delete_ARINC429()
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.CHANNEL))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.ARINC429))
    End Sub

    <Fact>
    Public Sub Update_Channel_RefusesASpeedTheSetsCannotCarry()
        Dim pkg As Package = NewPackage()
        Dim tx As Long = pkg.Add_Channel("TX1", "Tx", "High", 100, 10, "", "", "")
        Dim label As Long = AddLabel(pkg, tx, "203")
        Dim setID As Long = pkg.Add_Set(pkg.GetRow(TABLENAME.CHANNEL, tx)("TransmissionDefID"), "S1", 1, True, "", 4, "Odd")
        Dim cycle As Long = pkg.Add_MinorCycle(setID, "M1")
        ' At the starting 100 bits per ms the same 36 bits take 0.36 ms, which fits the 1 ms
        ' period, so the item is accepted.
        Assert.NotEqual(-1L, pkg.Add_TransmitItem(setID, cycle, "", "", "", label, -1, -1, 0, "", "Odd"))

        ' One word of 36 bits at 12.5 bits per ms takes 2.88 ms, more than the 1 ms period.
        Assert.Equal(-1L, pkg.Update_Channel(tx, "TX1", "Tx", "High", 12.5, 10, "", "", ""))
        ' A refused update returns -1, names the offending field in LastError and leaves the
        ' stored speed unchanged.
        Assert.Contains("Transmit Speed", pkg.LastError)
        Assert.Equal(100D, pkg.GetRow(TABLENAME.CHANNEL, tx)("TransSpeed"))
    End Sub

    <Fact>
    Public Sub Labels_DataItems_AndTheirReceiveValues()
        Dim pkg As Package = NewPackage()
        Dim ch As Long = pkg.Add_Channel("RX1", "Rx", "Low", 12.5, 10, "", "", "")
        Dim label As Long = AddLabel(pkg, ch, "203")
        Dim item As Long = pkg.Add_LabelDataItem(label, "ALT", "BNR", "", 28, 65536, 17, 1, "ft", "5", "", 0)
        ' A new data item comes with one receive value already, the one for all SDIs.
        Assert.Single(pkg.GetChildRows(TABLENAME.LABELDATAITEM, TABLENAME.LABELDIRECEIVE, item))

        ' With SDI specified, the item gets a receive value per SDI beside the one for all.
        Assert.Equal(0L, pkg.Update_Label(label, ch, "ALT", "203", 0, True, "", "", "A", "B", "C", "D", False))
        Dim receives() As DataRow = pkg.GetChildRows(TABLENAME.LABELDATAITEM, TABLENAME.LABELDIRECEIVE, item, "SDI")
        ' That one for all plus one for each of the four 2-bit SDI values gives 5. Sorted by SDI
        ' the empty string comes first, so index 2 is "01".
        Assert.Equal(5, receives.Length)
        Assert.Equal(0L, pkg.Update_LabelDIReceive(receives(2)("ID"), item, "01", "7"))
        Assert.Equal("7", pkg.GetRow(TABLENAME.LABELDIRECEIVE, receives(2)("ID"))("InitialValue"))
        ' The last step of the path shows SDI "01" as B, the second of the four names given to
        ' Update_Label.
        Assert.Equal("ARINC 429 > RX1 > ALT (203) > ALT > B (01)", pkg.GetParentage(TABLENAME.LABELDIRECEIVE, receives(2)("ID")))

        Assert.Equal(0L, pkg.Update_LabelDataItem(item, label, "ALT2", "BNR", "", 28, 65536, 17, 1, "ft", "9", "", 0))
        ' The new initial value "9" reaches the item's receive row for all SDIs, the row whose SDI
        ' is empty.
        Assert.Equal("9", pkg.GetRows(TABLENAME.LABELDIRECEIVE, "ID_0 = " & item & " AND SDI = ''")(0)("InitialValue"))

        ' Without SDI the per-SDI values go again.
        pkg.Update_Label(label, ch, "ALT", "203", 0, False, "", "", "A", "B", "C", "D", False)
        Assert.Single(pkg.GetChildRows(TABLENAME.LABELDATAITEM, TABLENAME.LABELDIRECEIVE, item))

        Assert.Equal(0L, pkg.Delete_LabelDataItem(item))
        ' Deleting the data item also deletes its receive rows.
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.LABELDIRECEIVE))
        Assert.Equal(0L, pkg.Delete_Label(label))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.LABEL))
    End Sub

    <Fact>
    Public Sub Label_Octal_IsUniquePerChannel_AndAChannelHoldsAtMost256()
        Dim pkg As Package = NewPackage()
        Dim ch As Long = pkg.Add_Channel("RX1", "Rx", "Low", 12.5, 10, "", "", "")
        Dim other As Long = pkg.Add_Channel("RX2", "Rx", "Low", 12.5, 10, "", "", "")
        Dim first As Long = AddLabel(pkg, ch, "203")

        Assert.Equal(-1L, AddLabel(pkg, ch, "203"))
        Assert.Contains("duplicate Label definitions (203)", pkg.LastError)
        ' The octal must be unique only within one channel, so the same "203" is accepted on RX2.
        Assert.NotEqual(-1L, AddLabel(pkg, other, "203"))
        Dim second As Long = AddLabel(pkg, ch, "204")
        ' Update_Label keeps the same rule: moving label 204 onto an octal its channel already
        ' holds fails.
        Assert.Equal(-1L, pkg.Update_Label(second, ch, "L", "203", 0, False, "", "", "", "", "", "", False))
        Assert.Contains("duplicate Label definitions (203)", pkg.LastError)

        ' The octal text is not checked as octal here, so "x2" to "x255" give 254 distinct labels.
        ' With 203 and 204 that makes 256.
        For i As Integer = 2 To 255
            AddLabel(pkg, ch, "x" & i)
        Next
        Assert.Equal(256, pkg.GetChildRows(TABLENAME.CHANNEL, TABLENAME.LABEL, ch).Length)
        ' "377" is a new octal, so only the count of 256 refuses it.
        Assert.Equal(-1L, AddLabel(pkg, ch, "377"))
        Assert.Contains("adding a new Label", pkg.LastError)

        ' A deleted channel takes its labels with it.
        pkg.Delete_Channel(ch)
        ' Of the 258 labels only RX2's "203" is left.
        Assert.Equal(1L, pkg.GetRowCount(TABLENAME.LABEL))
    End Sub

    <Fact>
    Public Sub A717_TxLabel001_FillsTheTransmitItemsWithoutALabel()
        Dim pkg As Package = NewPackage()
        ' The last argument makes this an ARINC 717 channel, which is what turns IsA717 true and
        ' names the transmitter "ARINC 717".
        Dim tx As Long = pkg.Add_Channel("WORDS", "Tx", "", 64, 10, "", "", "", True)
        Assert.True(pkg.IsA717())
        Dim defID As Long = pkg.GetRow(TABLENAME.CHANNEL, tx)("TransmissionDefID")
        Assert.Equal("ARINC 717 WORDS Transmitter", pkg.GetRow(TABLENAME.TRANSMISSIONDEF, defID)("Name"))
        Dim setID As Long = pkg.Add_Set(defID, "Frame", 1000, True, "", 0, "Odd")
        ' Adding the set also fills it with 256 transmit items that have no label. Each is named
        ' from its two-digit index and "Word (001)".
        Assert.Equal(256L, pkg.GetRowCount(TABLENAME.TRANSMITITEM, "LabelID IS NULL"))
        Assert.Equal("03. Word (001)", pkg.GetRows(TABLENAME.TRANSMITITEM, "Index = 3")(0)("Name"))

        ' SSM and parity reach the other items of a label past the word items, which have none.
        Dim spare As Long = AddLabel(pkg, tx, "002")
        ' The minor cycle is found as the parent of the first transmit item, the cycle created
        ' along with the set.
        Dim cycle As Long = pkg.GetParentRow(TABLENAME.TRANSMITITEM, pkg.GetRows(TABLENAME.TRANSMITITEM)(0)("ID"))("ID")
        ' Both items belong to label 002 and start with parity Odd and an empty SSM, so the values
        ' checked on the second item can only come from updating the first.
        Dim first As Long = pkg.Add_TransmitItem(setID, cycle, "", "", "", spare, -1, -1, 0, "", "Odd")
        Dim second As Long = pkg.Add_TransmitItem(setID, cycle, "", "", "", spare, -1, -1, 0, "", "Odd")
        Assert.Equal(0L, pkg.Update_TransmitItem(first, setID, cycle, "", "", "11", spare, -1, -1, 0, "", "Even"))
        Assert.Equal({"11", "Even"}, {pkg.GetRow(TABLENAME.TRANSMITITEM, second)("SSM"), pkg.GetRow(TABLENAME.TRANSMITITEM, second)("Parity")})

        Dim label As Long = AddLabel(pkg, tx, "001")
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.TRANSMITITEM, "LabelID IS NULL"))
        ' Adding label 001 takes over all 256 word items rather than adding new ones.
        Assert.Equal(256L, pkg.GetRowCount(TABLENAME.TRANSMITITEM, "LabelID = " & label))
    End Sub

    <Fact>
    Public Sub SaveChannel_ImportsAsANewChannel_AndOverAnExistingOne()
        Dim fileName As String = Path.GetTempFileName()
        Dim pkg As Package = NewPackage()
        Dim ch As Long = pkg.Add_Channel("NAV", "Rx", "Low", 12.5, 10, "note", "", "")
        Dim label As Long = AddLabel(pkg, ch, "310", True)
        Dim item As Long = pkg.Add_LabelDataItem(label, "LAT", "BNR", "", 28, 90, 20, 1, "deg", "1", "", 2)
        Dim sdi10 As Long = pkg.GetRows(TABLENAME.LABELDIRECEIVE, "ID_0 = " & item & " AND SDI = '10'")(0)("ID")
        ' SDI "10" gets a value apart from the others, so the import can be seen to keep values
        ' per SDI, not only the one for all.
        pkg.Update_LabelDIReceive(sdi10, item, "10", "42")
        Assert.True(pkg.SaveChannel(fileName, ch))

        Dim newID As Long = -1
        Dim name As String = ""
        ' With an ID of -1 the import adds a new channel. The ID and the name are passed ByRef and
        ' come back filled in, with "Imported" before the saved name.
        Assert.True(pkg.Import_Channel(fileName, newID, name))
        Assert.Equal("Imported NAV", name)
        Assert.Equal("Rx", pkg.GetRow(TABLENAME.CHANNEL, newID)("Flow"))
        Dim labels() As DataRow = pkg.GetChildRows(TABLENAME.CHANNEL, TABLENAME.LABEL, newID)
        Assert.Equal("310", labels(0)("Octal"))
        Dim items() As DataRow = pkg.GetChildRows(TABLENAME.LABEL, TABLENAME.LABELDATAITEM, labels(0)("ID"))
        Assert.Equal("LAT", items(0)("Name"))
        Assert.Equal("42", pkg.GetRows(TABLENAME.LABELDIRECEIVE, "ID_0 = " & items(0)("ID") & " AND SDI = '10'")(0)("InitialValue"))

        ' Over an existing channel: the name and labels come in, the flow stays.
        Dim target As Long = pkg.Add_Channel("OLD", "Tx", "High", 100, 10, "", "", "")
        ' Given an existing ID, the import writes over that channel.
        Assert.True(pkg.Import_Channel(fileName, target, name))
        Assert.Equal("Imported NAV", pkg.GetRow(TABLENAME.CHANNEL, target)("Name"))
        Assert.Equal("Tx", pkg.GetRow(TABLENAME.CHANNEL, target)("Flow"))
        ' OLD had no labels, so the single label is the imported 310.
        Assert.Single(pkg.GetChildRows(TABLENAME.CHANNEL, TABLENAME.LABEL, target))

        ' A label the file holds only in part stops the import, and events come back on.
        File.WriteAllText(fileName, File.ReadAllText(fileName).Replace("<Octal>310</Octal>", ""))
        ' The import may throw or return on a broken label. The catch lets the test go on either
        ' way, since only the events switch is checked afterwards.
        Try
            pkg.Import_Channel(fileName, -1, name)
        Catch
        End Try
        Assert.True(pkg.EventsEnabled)
        File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub Import_Channel_RefusesAFileWithoutAChannel()
        Dim fileName As String = Path.GetTempFileName()
        ' The file has the root element and an RT element but no Channel element.
        File.WriteAllText(fileName, "<Zenrilin><RT><Name>x</Name></RT></Zenrilin>")
        Dim pkg As Package = NewPackage()
        Assert.False(pkg.Import_Channel(fileName, -1, ""))
        Assert.Contains("Error finding Channel definition", pkg.LastError)
        File.Delete(fileName)
    End Sub

End Class
