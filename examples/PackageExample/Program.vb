' A caller of the package library: builds a small package, saves it to the file named on the
' command line, loads it back into a new Package and prints what it finds.
'   mono PackageExample.exe <file> [package name]
Module Program

    Function Main(ByVal Args() As String) As Integer
        If Args.Length < 1 Then
            Console.Error.WriteLine("Usage: PackageExample <file> [package name]")
            Return 2
        End If
        Dim FileName As String = Args(0)
        Dim Name As String = "Example"
        If Args.Length > 1 Then Name = Args(1)

        Dim Created As New Package("Zenrilin")
        Created.CreateNew(Name, Environment.UserName, "", "An example package", "", FileName, 0, False, False, "")
        Dim Channel As Long = Created.Add_Channel("TX1", "Tx", "High", 100, 10, "", "", "")
        Created.Add_Label(Channel, "ALTITUDE", "203", 0, False, "", "", "", "", "", "", False)
        Created.Add_MILSTD1553(True, False, False, 1)
        Dim RT As Long = Created.Add_RT("INS", "", 5)
        Created.Add_Message(RT, "POSITION", "Tx", "", 3, False)
        If Not Created.Save(FileName) Then
            Console.Error.WriteLine("Cannot write the package: " & Created.LastError)
            Return 1
        End If

        Dim Loaded As New Package("Zenrilin")
        If Not Loaded.Load(FileName) Then
            Console.Error.WriteLine("Cannot read the package: " & Loaded.LastError)
            Return 1
        End If
        Console.WriteLine("Package: " & Loaded.PackageName)
        For Each Row As DataRow In Loaded.GetRows(TABLENAME.LABEL)
            Console.WriteLine("  " & Loaded.GetParentage(TABLENAME.LABEL, Row("ID")))
        Next
        For Each Row As DataRow In Loaded.GetRows(TABLENAME.MESSAGE)
            Console.WriteLine("  " & Loaded.GetParentage(TABLENAME.MESSAGE, Row("ID")))
        Next
        Return 0
    End Function

End Module
