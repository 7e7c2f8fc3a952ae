Imports System.IO

Public Class PackageTests

    ''' <summary>
    ''' Locked and ReadOnlyDef come from the two flags after the 7, True and False here, as the
    ''' first test checks.
    ''' </summary>
    Private Function NewPackage() As Package
        Dim pkg As New Package("Zenrilin")
        pkg.CreateNew("Test Package", "Author", "Company", "Description", "", "", 7, True, False, "Project")
        Return pkg
    End Function

    <Fact>
    Public Sub CreateNew_GivesThePackageBack()
        Dim pkg As Package = NewPackage()

        Dim row As DataRow = pkg.GetPackage()
        Assert.True(pkg.Initialised)
        Assert.Equal("Test Package", row("Name"))
        Assert.Equal("Author", row("Author"))
        Assert.Equal("Test Package", pkg.PackageName)
        Assert.True(pkg.Locked)
        Assert.False(pkg.ReadOnlyDef)
        ' Making the package also makes a display definition named after it.
        Assert.Equal("Test Package Display Def", pkg.GetDisplayDef()("Name"))

        ' Swapping the two flags turns Locked off and ReadOnlyDef on, and the cached PackageName
        ' and ID follow the updated row.
        pkg.Update_Package("Renamed", "Other", "", "", "", "", 7, False, True, "Project")
        Assert.Equal("Other", pkg.GetPackage()("Author"))
        Assert.Equal("Renamed", pkg.PackageName)
        Assert.False(pkg.Locked)
        Assert.True(pkg.ReadOnlyDef)
        Assert.Equal(CLng(pkg.GetPackage()("ID")), pkg.ID)

        ' An update that finds no package row changes nothing that the package caches.
        pkg.Close()
        Dim closedID As Long = pkg.ID
        pkg.Update_Package("Gone", "", "", "", "", "", 7, True, False, "Project")
        Assert.Contains("updating", pkg.LastError)
        Assert.Equal("", pkg.PackageName)
        Assert.False(pkg.Locked)
        Assert.Equal(closedID, pkg.ID)
    End Sub

    <Fact>
    Public Sub SaveAndLoad_RoundTrips()
        Dim fileName As String = Path.GetTempFileName()
        Dim pkg As Package = NewPackage()
        Dim channelID As Long = pkg.Add_Channel("CH1", "Rx", "High", 100, 10, "", "", "", False)
        pkg.Add_Label(channelID, "ALT", "203", 0, False, "", "", "", "", "", "", False)
        ' A save to a folder that does not exist fails and leaves Modified set. Only the
        ' successful save clears it.
        Assert.False(pkg.Save("/no/such/dir/package.xml"))
        Assert.True(pkg.Modified)
        Assert.True(pkg.Save(fileName))
        Assert.False(pkg.Modified)

        Dim loaded As New Package("Zenrilin")
        Assert.True(loaded.Load(fileName))
        Assert.Equal("Test Package", loaded.PackageName)
        ' Load keeps the path it read from in FileName.
        Assert.Equal(fileName, loaded.FileName)
        Assert.Equal(1L, loaded.GetRowCount(TABLENAME.LABEL))
        Assert.Equal("ARINC 429 > CH1 > ALT (203)", loaded.GetParentage(TABLENAME.LABEL, CLng(loaded.GetRows(TABLENAME.LABEL)(0)("ID"))))
        ' Close empties the package: the cached name goes blank and the label table has no rows.
        loaded.Close()
        Assert.Equal("", loaded.PackageName)
        Assert.Equal(0L, loaded.GetRowCount(TABLENAME.LABEL))
        File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub Load_MissingOrInvalidFile_FailsWithLastError()
        Dim pkg As New Package("Zenrilin")
        ' A missing file fails, and LastError names the path.
        Assert.False(pkg.Load("/no/such/package.xml"))
        Assert.Contains("/no/such/package.xml", pkg.LastError)
        Assert.Equal("", pkg.LastError)

        Dim fileName As String = Path.GetTempFileName()
        ' A file that exists but does not hold a package fails with a different message.
        File.WriteAllText(fileName, "not a package")
        Assert.False(pkg.Load(fileName))
        Assert.Contains("Invalid or missing Package File", pkg.LastError)
        File.Delete(fileName)
    End Sub

End Class
