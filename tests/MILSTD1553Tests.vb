Imports System.IO

''' <summary>
''' Exercises the MIL-STD 1553 part of a package: the record that owns the bus controller and RT
''' emulator definitions, the RT &gt; message &gt; word &gt; data item tree with its receive rows,
''' the uniqueness and size limits that Add and Update enforce, and saving one RT to a file and
''' importing it back. Each test builds a fresh package through NewPackage and checks results by
''' reading rows back. An Add returns the new ID, Update and Delete return 0 when they succeed, and
''' a refused Add or Update returns -1 with its reason in LastError.
''' </summary>
Public Class MILSTD1553Tests

    ''' <summary>
    ''' Creates an empty package and adds the MIL-STD 1553 record to it. The first two flags of
    ''' Add_MILSTD1553 decide whether the bus controller and RT emulator definitions are made, so
    ''' RTEmulator = True gives both, as the first test checks.
    ''' </summary>
    Private Function NewPackage(Optional ByVal RTEmulator As Boolean = False) As Package
        Dim pkg As New Package("Zenrilin")
        pkg.CreateNew("M1553", "", "", "", "", "", 0, False, False, "")
        pkg.Add_MILSTD1553(True, RTEmulator, False, 1)
        Return pkg
    End Function

    ''' <summary>
    ''' Follows the record's definition ID in Column to its TRANSMISSIONDEF row and returns that
    ''' row's Name. A null column yields Nothing, so tests can Assert.Null on a definition that was
    ''' never made or was removed.
    ''' </summary>
    Private Function DefName(ByVal pkg As Package, ByVal Column As String) As Object
        Dim row As DataRow = pkg.GetMILSTD1553()
        If IsDBNull(row(Column)) Then Return Nothing
        Return pkg.GetRow(TABLENAME.TRANSMISSIONDEF, row(Column))("Name")
    End Function

    <Fact>
    Public Sub TheRecord_MakesAndRemovesItsDefinitions_AlsoAfterLoad()
        Dim pkg As Package = NewPackage(True)
        Assert.Equal("MIL-STD 1553 Bus Controller", DefName(pkg, "TransmissionDefID"))
        Assert.Equal("MIL-STD 1553 RT Emulator", DefName(pkg, "RTemDefID"))

        Dim fileName As String = Path.GetTempFileName()
        pkg.Save(fileName)
        Dim loaded As New Package("Zenrilin")
        Assert.True(loaded.Load(fileName))
        File.Delete(fileName)

        ' Turning both flags off deletes both definition rows, not just the record's links to
        ' them, so TRANSMISSIONDEF ends empty. Turning them back on makes two new rows.
        Assert.Equal(0L, loaded.Update_MILSTD1553(False, False, True, 2))
        Assert.Null(DefName(loaded, "TransmissionDefID"))
        Assert.Null(DefName(loaded, "RTemDefID"))
        Assert.Equal(0L, loaded.GetRowCount(TABLENAME.TRANSMISSIONDEF))
        Assert.Equal(0L, loaded.Update_MILSTD1553(True, True, True, 2))
        Assert.Equal(2L, loaded.GetRowCount(TABLENAME.TRANSMISSIONDEF))

        Assert.Equal(0L, loaded.Delete_MILSTD1553())
        Assert.Equal(0L, loaded.GetRowCount(TABLENAME.MILSTD1553))
        Assert.Equal(0L, loaded.GetRowCount(TABLENAME.TRANSMISSIONDEF))
    End Sub

    <Fact>
    Public Sub RTs_Messages_Words_AndWordDataItems()
        Dim pkg As Package = NewPackage()
        Dim rt As Long = pkg.Add_RT("INS", "", 5)
        Dim msg As Long = pkg.Add_Message(rt, "NAV", "Tx", "", 3, False)
        Dim word As Long = pkg.Add_Word(msg, "LAT", "", 0, True)
        Dim item As Long = pkg.Add_WordDataItem(word, "LAT", "BNR", "", 15, 90, 16, 1, "deg", "4", "", 2)
        ' Each level of the path shows its number in brackets: RT number 5, sub-address 3, and
        ' word index 0+1, because the word was added as double and so spans indexes 0 and 1.
        Assert.Equal("MIL-STD 1553 > INS (5) > NAV (3) > LAT (0+1) > LAT", pkg.GetParentage(TABLENAME.WORDDATAITEM, item))

        Dim receive As DataRow = pkg.GetChildRows(TABLENAME.WORDDATAITEM, TABLENAME.WORDDIRECEIVE, item)(0)
        Assert.Equal("4", receive("InitialValue"))
        Assert.Equal(0L, pkg.Update_WordDIReceive(receive("ID"), item, "8"))
        Assert.Equal("8", pkg.GetRow(TABLENAME.WORDDIRECEIVE, receive("ID"))("InitialValue"))
        ' Updating the data item writes its new initial value 6 into that same receive row,
        ' replacing the 8 that was set on it directly just before.
        Assert.Equal(0L, pkg.Update_WordDataItem(item, word, "LON", "BNR", "", 15, 180, 16, 1, "deg", "6", "", 2))
        Assert.Equal("6", pkg.GetRow(TABLENAME.WORDDIRECEIVE, receive("ID"))("InitialValue"))

        Assert.Equal(0L, pkg.Update_RT(rt, "INS2", "", 6))
        Assert.Equal(0L, pkg.Update_Message(msg, rt, "NAV2", "Tx", "", 4, False))
        ' A word that stops being double loses its data items.
        Assert.Equal(0L, pkg.Update_Word(word, msg, "LAT", "", 0, False))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.WORDDATAITEM))
        ' The new names and numbers show at once in the word's parentage, which now has no +1.
        Assert.Equal("MIL-STD 1553 > INS2 (6) > NAV2 (4) > LAT (0)", pkg.GetParentage(TABLENAME.WORD, word))

        Assert.Equal(0L, pkg.Delete_Word(word))
        Assert.Equal(0L, pkg.Delete_Message(msg))
        Assert.Equal(0L, pkg.Delete_RT(rt))
        Assert.Equal(0L, pkg.GetRowCount(TABLENAME.RT))
    End Sub

    <Fact>
    Public Sub Duplicates_AreRefused_AndTheLimitsHold()
        Dim pkg As Package = NewPackage()
        Dim rt As Long = pkg.Add_RT("A", "", 1)
        ' RT numbers must be unique in the package. The refused call names the clashing number 1
        ' in LastError, and the same check refuses Update_RT below.
        Assert.Equal(-1L, pkg.Add_RT("B", "", 1))
        Assert.Contains("duplication in the RT Numbers defined (1)", pkg.LastError)
        Dim other As Long = pkg.Add_RT("B", "", 2)
        Assert.Equal(-1L, pkg.Update_RT(other, "B", "", 1))
        Assert.Contains("(1)", pkg.LastError)

        ' A sub-address is unique per RT and flow.
        Dim msg As Long = pkg.Add_Message(rt, "M", "Rx", "", 7, False)
        Assert.Equal(-1L, pkg.Add_Message(rt, "M2", "Rx", "", 7, False))
        Assert.Contains("duplication in the Sub Addresses defined (7)", pkg.LastError)
        Assert.NotEqual(-1L, pkg.Add_Message(rt, "M3", "Tx", "", 7, False))
        Assert.NotEqual(-1L, pkg.Add_Message(other, "M4", "Rx", "", 7, False))

        ' Word indexes: a double word takes two, and 32 words at most.
        Assert.NotEqual(-1L, pkg.Add_Word(msg, "W0", "", 0, True))
        ' W0 is double at index 0, so it also holds index 1, and a single word at 1 clashes with
        ' it.
        Assert.Equal(-1L, pkg.Add_Word(msg, "W1", "", 1, False))
        Assert.Contains("duplication in the Word Indexes defined (1)", pkg.LastError)
        Assert.Equal(-1L, pkg.Add_Word(msg, "W31", "", 31, True))
        For i As Integer = 2 To 31
            pkg.Add_Word(msg, "W" & i, "", i, False)
        Next
        Assert.Equal(31L, pkg.GetRowCount(TABLENAME.WORD))
        Dim word As Long = pkg.GetRows(TABLENAME.WORD, "Index = 2")(0)("ID")
        ' A word takes at most 16 data items: D1 to D16 go in and D17 is refused.
        For i As Integer = 1 To 16
            Assert.NotEqual(-1L, pkg.Add_WordDataItem(word, "D" & i, "", "", 0, 1, 1, 0, "", "", "", 0))
        Next
        Assert.Equal(-1L, pkg.Add_WordDataItem(word, "D17", "", "", 0, 1, 1, 0, "", "", "", 0))

        For i As Integer = 3 To 32
            pkg.Add_RT("R" & i, "", i)
        Next
        Assert.Equal(32L, pkg.GetRowCount(TABLENAME.RT))
        ' A and B plus R3 to R32 make 32 RTs. R33 asks for RT number 0, which no RT uses, so this
        ' refusal comes from the limit of 32 RTs, not from a duplicate number.
        Assert.Equal(-1L, pkg.Add_RT("R33", "", 0))
    End Sub

    <Fact>
    Public Sub SaveRT_ImportsAsANewRT_AndOverAnExistingOne()
        Dim fileName As String = Path.GetTempFileName()
        Dim pkg As Package = NewPackage()
        Dim rt As Long = pkg.Add_RT("INS", "inertial", 5)
        Dim msg As Long = pkg.Add_Message(rt, "NAV", "Tx", "", 3, True)
        Dim word As Long = pkg.Add_Word(msg, "LAT", "", 1, False)
        pkg.Add_WordDataItem(word, "LAT", "BNR", "", 15, 90, 16, 1, "deg", "4", "", 2)
        Assert.True(pkg.SaveRT(fileName, rt))

        ' An RT of that number is there already.
        Assert.False(pkg.Import_RT(fileName, -1, ""))
        Assert.Contains("an RT of that number already exists", pkg.LastError)

        pkg.Delete_RT(rt)
        Dim newID As Long = -1
        Dim name As String = ""
        ' Once RT 5 is gone the import succeeds. It fills newID and name through their ByRef
        ' arguments and puts "Imported " in front of the file RT's name.
        Assert.True(pkg.Import_RT(fileName, newID, name))
        Assert.Equal("Imported INS", name)
        Assert.Equal(5, pkg.GetRow(TABLENAME.RT, newID)("RTNumber"))
        Dim item As DataRow = pkg.GetRows(TABLENAME.WORDDATAITEM)(0)
        Assert.Equal("MIL-STD 1553 > Imported INS (5) > NAV (3) > LAT (1) > LAT", pkg.GetParentage(TABLENAME.WORDDATAITEM, item("ID")))
        Assert.Equal("4", pkg.GetChildRows(TABLENAME.WORDDATAITEM, TABLENAME.WORDDIRECEIVE, item("ID"))(0)("InitialValue"))

        ' Over an existing RT, whose mode-code message takes the file's mode-code words.
        Dim modeCode As Long = pkg.Add_Message(newID, "MC", "Tx", "", 0, False)
        pkg.Add_Word(modeCode, "VECTOR", "", 0, False)
        Assert.True(pkg.SaveRT(fileName, newID))
        Dim target As Long = pkg.Add_RT("OLD", "", 9)
        Dim targetMode As Long = pkg.Add_Message(target, "MC", "Tx", "", 31, False)
        ' Importing over RT 9 keeps its number but takes the file's name with the prefix added
        ' again. The target ends with two messages: NAV from the file, and its own MC at
        ' sub-address 31, which now holds VECTOR.
        Assert.True(pkg.Import_RT(fileName, target, name))
        Assert.Equal(9, pkg.GetRow(TABLENAME.RT, target)("RTNumber"))
        Assert.Equal("Imported Imported INS", pkg.GetRow(TABLENAME.RT, target)("Name"))
        Assert.Equal(2, pkg.GetChildRows(TABLENAME.RT, TABLENAME.MESSAGE, target).Length)
        Assert.Equal("VECTOR", pkg.GetChildRows(TABLENAME.MESSAGE, TABLENAME.WORD, targetMode)(0)("Name"))

        ' As a new RT, which has no mode-code message, the file's one is added with its words.
        pkg.Delete_RT(newID)
        ' newID goes back to -1 so that Import_RT makes a new RT instead of importing over the RT
        ' just deleted.
        newID = -1
        Assert.True(pkg.Import_RT(fileName, newID, name))
        Assert.Equal(2, pkg.GetChildRows(TABLENAME.RT, TABLENAME.MESSAGE, newID).Length)
        Dim added As DataRow = pkg.GetRows(TABLENAME.MESSAGE, "ID_0 = " & newID & " AND SubAddress = 0")(0)
        Assert.Equal("VECTOR", pkg.GetChildRows(TABLENAME.MESSAGE, TABLENAME.WORD, added("ID"))(0)("Name"))
        File.Delete(fileName)
    End Sub

End Class
