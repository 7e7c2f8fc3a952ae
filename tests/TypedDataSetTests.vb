Imports System.IO

Public Class TypedDataSetTests

    <Fact>
    Public Sub PackageFile_ReadsIntoTheTypedDataSet()
        Dim fileName As String = Path.GetTempFileName()
        Dim pkg As New Package("Zenrilin")
        pkg.CreateNew("Typed", "Author", "", "", "", "", 0, False, False, "")
        pkg.Add_MILSTD1553(True, False, False, 1)
        ' The set takes the transmission definition ID from the 1553 entry added just before, so
        ' Add_MILSTD1553 must run first.
        Dim setID As Long = pkg.Add_Set(pkg.GetMILSTD1553()("TransmissionDefID"), "Fast", 20, True, "", 0, "Odd")
        pkg.Add_MinorCycle(setID, "Minor 1")
        Assert.True(pkg.Save(fileName))

        Dim ds As New ZenrilinXML()
        ' ReadXml has to run before File.Delete removes the temp file that Save wrote.
        ds.ReadXml(fileName)
        File.Delete(fileName)

        Assert.Equal("Typed", ds.Tables("Package").Rows(0)("Name"))
        Dim setRow As ZenrilinXML._SetRow = CType(ds.Tables("Set"), ZenrilinXML._SetDataTable)(0)
        Assert.True(setRow.Active)
        Dim cycle As ZenrilinXML.MinorCycleRow = setRow.GetMinorCycleRows()(0)
        ' The test expects the first minor cycle added to a set to have index zero.
        Assert.Equal(0L, cycle.Index)
        ' Assert.Same requires the child-to-parent accessor to return the very same row object,
        ' not just an equal row.
        Assert.Same(setRow, cycle._SetRow)
    End Sub

End Class
