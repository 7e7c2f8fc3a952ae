Partial Public Class Package

    'Declare access variables for data class
    Private m_DataAccess As DataLayer       'Handle to access data

    'Declare internal storage to cache the package values and definition ID's
    Private m_PackageID As Long = -1        'Table key for Package
    ''' <summary>
    ''' -1 marks a definition that has no row in the current package.
    ''' </summary>
    Private m_ARINC429ID As Long = -1       'Table key for ARINC429 Definition
    Private m_MILSTD1553ID As Long = -1     'Table key for MILSTD1553 Definition
    Private m_MILSTD1553TransmissionDefID As Long = -1     'Table key for MILSTD1553 Def
    Private m_MILSTD1553RTemDefID As Long = -1 'Table key for MILSTD1553 Def
    Private m_DisplayDefID As Long = -1     'Table key for Display Definition

    'Name and file name for the package
    Private m_PackageName As String
    Private m_FileName As String
    Private m_ErrorText As String
    Private m_Locked As Boolean
    Private m_ReadOnly As Boolean

    Private m_EventsEnabled As Boolean
    Private m_Modified As Boolean   'The package has been modified since saving.
    ''' <summary>
    ''' Set only by the constructor, when the data layer opens successfully.
    ''' </summary>
    Private m_Initialised As Boolean = False    'True if the data is valid

    'Event definitions
    Public Event Data_Changed As Data_ChangedEventHandler

    Public ReadOnly Property PackageName() As String
        Get
            PackageName = m_PackageName
        End Get
    End Property

    Public Property FileName() As String
        Get
            FileName = m_FileName
        End Get
        Set(ByVal Value As String)
            m_FileName = Value
        End Set
    End Property

    Public ReadOnly Property LastError() As String
        Get
            'Return the last error text, and clear it
            LastError = m_ErrorText
            ' Reading clears the text, so a second read returns "" until the next failure.
            m_ErrorText = ""
        End Get
    End Property

    Public ReadOnly Property Locked() As Boolean
        Get
            Locked = m_Locked
        End Get
    End Property

    Public ReadOnly Property ReadOnlyDef() As Boolean
        Get
            ReadOnlyDef = m_ReadOnly
        End Get
    End Property

    Public ReadOnly Property ID() As Long
        Get
            ID = m_PackageID
        End Get
    End Property

    Public Property EventsEnabled() As Boolean
        Get
            EventsEnabled = m_EventsEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_EventsEnabled = Value
        End Set
    End Property

    Public Property Modified() As Boolean
        Get
            ' The data layer is the source of truth, so the cached flag is refreshed on every
            ' read.
            m_Modified = m_DataAccess.Modified
            Modified = m_Modified
        End Get
        Set(ByVal Value As Boolean)
            m_DataAccess.Modified = Value
            ' Read back after setting, so the cache holds whatever the data layer kept.
            m_Modified = m_DataAccess.Modified
        End Set
    End Property

    Public ReadOnly Property Initialised() As Boolean
        Get
            Initialised = m_Initialised
        End Get
    End Property

    ''' <summary>
    ''' A return value of -1 means failure. Any other value counts as success and raises
    ''' Data_Changed, but only while events are enabled.
    ''' </summary>
    Private Sub ErrorCheck(ByVal ReturnValue As Long, ByVal AccessMethod As DATAACCESSMETHOD, ByVal Table As String, _
                           Optional ByVal ID As Long = -1, Optional ByVal FullRefresh As Boolean = False, _
                           Optional ByVal ParentID As Long = -1)

        'This procedure checks the return code from the data class, if an error is detectd then set
        '   the error text
        'The Data Changed event is raised to inform clients that the package has been modified.

        If ReturnValue = -1 Then
            'An error has occured, generate approriate message
            Select Case AccessMethod
                Case DATAACCESSMETHOD.Add
                    m_ErrorText = "An error occured adding a new " & Table & " record."
                Case DATAACCESSMETHOD.Update
                    m_ErrorText = "An error occured when updating row(" & CStr(ID) & ") in table(" & Table & ")."
                Case DATAACCESSMETHOD.Delete
                    m_ErrorText = "An error occured when deleting row(" & CStr(ID) & ") in table(" & Table & ")."
            End Select
        Else
            'Data has changed, inform clients
            If m_EventsEnabled Then
                ' Failures raise no event, so clients only refresh after a successful change.
                RaiseEvent Data_Changed(AccessMethod, m_DataAccess.ResolveTableName(Table), ID, FullRefresh, ParentID)
            End If
        End If

    End Sub

    Public Sub New(ByVal Name As String)

        'New Package Constructor - creates the data access object
        On Error GoTo Error_Handler

        ' If construction throws, Initialised stays False and the object should not be used.
        m_DataAccess = New Zenrilin_Data.DataLayer(Name)

        'Enable events
        m_EventsEnabled = True

        ' The package is only valid when the data layer reports it initialised.
        If m_DataAccess.Initialised Then
            m_Initialised = True
        End If
        Exit Sub

Error_Handler:
        m_Initialised = False
        Exit Sub

    End Sub

    Public Sub CreateNew(ByVal Name As String, ByVal Author As String, ByVal Company As String, ByVal Description As String, _
                         ByVal Password As String, ByVal FileName As String, ByVal HardwareID As Long, _
                         ByVal Locked As Boolean, ByVal PkgReadOnly As Boolean, ByVal Project As String)

        'Create a new package

        'Clear memory area ready for new package
        Me.Clear()

        'Add package
        m_PackageID = m_DataAccess.Add_Package(Name, Now, Now, Author, Company, Description, Password, HardwareID, Locked, PkgReadOnly, Project)

        'Add the Display Def
        m_DisplayDefID = m_DataAccess.Add_DisplayDef(m_PackageID, Name & " Display Def")

        'Clear tables that are to be created by the user
        m_ARINC429ID = -1
        m_MILSTD1553ID = -1
        m_MILSTD1553TransmissionDefID = -1

        'Store cached info in class
        m_PackageName = Name
        ' Cached so the Locked and ReadOnlyDef properties do not need a row lookup.
        m_Locked = Locked
        m_ReadOnly = PkgReadOnly
        m_FileName = FileName

    End Sub

    ''' <summary>
    ''' Only the keys, file name and error text are reset here. Name, Locked and ReadOnly keep their
    ''' values until the next CreateNew, Load or Update_Package.
    ''' </summary>
    Public Sub Clear()

        'Clear the private variables in the class

        'Clear primary data class
        m_DataAccess.Clear()

        'The Key ID's
        m_PackageID = -1

        'Display defintion table key
        m_DisplayDefID = -1

        'The ICD tables key's
        m_ARINC429ID = -1

        m_MILSTD1553ID = -1

        m_MILSTD1553TransmissionDefID = -1
        m_MILSTD1553RTemDefID = -1

        'File name and error text cleared
        m_FileName = ""
        m_ErrorText = ""

    End Sub

    Public Function GetPackage() As DataRow

        'Return the current package row
        GetPackage = m_DataAccess.GetRow(TABLENAME.PACKAGE, m_PackageID)

    End Function

    Public Function GetDisplayDef() As DataRow

        'Return the current display definition row
        GetDisplayDef = m_DataAccess.GetRow(TABLENAME.DISPLAYDEF, m_DisplayDefID)

    End Function

    Public Function GetARINC429() As DataRow

        'Return the current ARINC 429 row
        GetARINC429 = m_DataAccess.GetRow(TABLENAME.ARINC429, m_ARINC429ID)

    End Function

    Public Function GetMILSTD1553() As DataRow

        'Return the current MILSTD 1553 row
        GetMILSTD1553 = m_DataAccess.GetRow(TABLENAME.MILSTD1553, m_MILSTD1553ID)

    End Function

    Public Sub Update_Package(ByVal Name As String, ByVal Author As String, ByVal Company As String, ByVal Description As String, _
                           ByVal Password As String, ByVal FileName As String, ByVal HardwareID As Long, _
                           ByVal Locked As Boolean, ByVal ReadOnlyDef As Boolean, ByVal Project As String)

        'Update an existing package

        'Update primary data table
        Dim Result As Long = m_DataAccess.Update_Package(m_PackageID, Name, Author, Company, Description, _
                      Password, HardwareID, Locked, ReadOnlyDef, Project)

        'Update cached variables
        If Result <> -1 Then
            m_PackageName = Name
            m_Locked = Locked
            m_ReadOnly = ReadOnlyDef
        End If

        'Check for errors
        ErrorCheck(Result, DATAACCESSMETHOD.Update, "Package", m_PackageID)

    End Sub

    Public Function Load(ByVal FileName As String) As Boolean

        'Load a pacakge from a file

        On Error GoTo Error_Handler

        Dim vItemResults() As DataRow

        'Clear the object
        Me.Clear()

        'Load the Package
        If Not m_DataAccess.Load(FileName) Then
            m_ErrorText = "Invalid or missing Package File (" & FileName & ")"
            ' Returns False with the error text set, and no Data_Changed is raised.
            Exit Function
        End If

        m_FileName = FileName

        'Get the package ID, name and Locked and ReadOnly status
        Dim Result As Boolean, vDefRow As DataRow
        vItemResults = m_DataAccess.GetRows(TABLENAME.PACKAGE)
        If Not vItemResults Is Nothing And Not vItemResults.Length = 0 Then
            ' Only the first package row is used. Name, Locked and ReadOnly stay as they were if
            ' the file has no package row.
            m_PackageID = vItemResults(0)("ID")
            m_PackageName = vItemResults(0)("Name")
            m_Locked = vItemResults(0)("Locked")
            m_ReadOnly = vItemResults(0)("ReadOnly")
        End If

        'Get the ARINC 429 module
        vItemResults = m_DataAccess.GetRows(TABLENAME.ARINC429)
        ' Only the first ARINC 429 row is read.
        If Not vItemResults Is Nothing And Not vItemResults.Length = 0 Then
            m_ARINC429ID = vItemResults(0)("ID")
        End If

        'Get the MILSTD 1553 module
        vItemResults = m_DataAccess.GetRows(TABLENAME.MILSTD1553)
        ' Only the first MIL-STD-1553 row is read. Its TransmissionDefID may be DBNull when no
        ' transmission definition exists.
        If Not vItemResults Is Nothing And vItemResults.Length > 0 Then
            m_MILSTD1553ID = vItemResults(0)("ID")

            'Get the MILSTD1553 Transmission Def
            If Not IsDBNull(vItemResults(0)("TransmissionDefID")) Then
                ' The transmission definition key is cached only when the referenced row exists.
                vDefRow = m_DataAccess.GetRow(TABLENAME.TRANSMISSIONDEF, CLng(vItemResults(0)("TransmissionDefID")))
                If Not vDefRow Is Nothing Then
                    m_MILSTD1553TransmissionDefID = vDefRow("ID")
                End If
            End If
            If Not IsDBNull(vItemResults(0)("RTemDefID")) Then m_MILSTD1553RTemDefID = vItemResults(0)("RTemDefID")

        End If

        'Get the Display Definition
        vItemResults = m_DataAccess.GetRows(TABLENAME.DISPLAYDEF)
        If Not vItemResults Is Nothing AndAlso vItemResults.Length > 0 Then
            ' The first display definition row is taken as the package's display definition.
            m_DisplayDefID = vItemResults(0)("ID")
        End If

        'Done OK, return result
        Result = True

        ' Raised even when EventsEnabled is False. FullRefresh True tells clients to reload
        ' everything after a load.
        RaiseEvent Data_Changed(DATAACCESSMETHOD.Add, TABLENAME.PACKAGE, m_PackageID, True, -1)

        Load = Result
        Exit Function

' Any exception returns False with the error text set. Keys read before the failure stay cached.
Error_Handler:
        m_ErrorText = "Invalid or missing Package File (" & FileName & ")"

        Exit Function


    End Function

    ''' <summary>
    ''' Saves the package to an xml file
    ''' </summary>
    ''' <param name="FileName">Optional, path to save package file to</param>
    ''' <param name="MRUPage">Optional, the requested MRU page id, if known</param>
    ''' <returns>True is successfully saved</returns>
    Public Function Save(Optional ByVal FileName As String = "", Optional ByVal MRUPage As Long = -1) As Boolean

        Dim Result As Boolean

        ' An empty name falls back to the file last loaded or saved.
        If FileName = "" Then FileName = m_FileName

        'Record the modification date
        m_DataAccess.UpdateSingleField(TABLENAME.PACKAGE, "Modified", m_PackageID, Now.ToString())

        'Record the MRU page
        If MRUPage <> -1 Then
            ' -1 means the caller has no page to record, so the stored MRUPage is left unchanged.
            m_DataAccess.UpdateSingleField(TABLENAME.PACKAGE, "MRUPage", m_PackageID, MRUPage)
        End If

        'Save the file
        If Not m_DataAccess.Save(FileName) Then
            m_ErrorText = "Error saving XML File (" & FileName & ")"
        Else
            ' On success the path is remembered, so a later Save() with no name writes to the same
            ' file.
            m_FileName = FileName
            Result = True
        End If

        Save = Result

    End Function

    Public Function SaveChannel(ByVal FileName As String, ByVal ID As Long) As Boolean

        'Saves a channel to a specified file

        Dim Result As Boolean

        'Save the channel
        If Not m_DataAccess.SaveEntity(TABLENAME.CHANNEL, FileName, ID) Then
            ' Returns False with the error text set. The package itself is unchanged.
            m_ErrorText = "Error saving Channel XCH File (" & FileName & ")"
        Else
            Result = True
        End If

        SaveChannel = Result

    End Function

    Public Function SaveRT(ByVal FileName As String, ByVal ID As Long) As Boolean

        'Saves a RT to a specified file

        Dim Result As Boolean

        'Save the RT
        If Not m_DataAccess.SaveEntity(TABLENAME.RT, FileName, ID) Then
            ' Returns False with the error text set. The package itself is unchanged.
            m_ErrorText = "Error saving RT XRT File (" & FileName & ")"
        Else
            Result = True
        End If

        SaveRT = Result

    End Function

    Public Function Import_Channel(ByVal FileName As String, ByRef ID As Long, ByRef Name As String) As Boolean

        'Imports a channel definition from a file, either as a new channel or over an existing one

        Dim vNewID As Long
        Dim vExtended As String
        Dim vFlow As String
        Dim vDataItemID As Long
        Dim vReceiveID As Long
        Dim vLabelID As Long
        Dim vResult As Long
        Dim vRow As DataRow, vDataItemRow As DataRow, vReceiveRow As DataRow
        Dim vLabels() As DataRow, vDataItems() As DataRow, vReceives() As DataRow
        Dim vTable As DataTable
        Dim vDataSet As DataSet

        'Load the file
        vDataSet = m_DataAccess.LoadXMLFile(FileName)
        If vDataSet Is Nothing Then
            m_ErrorText = "Error importing Channel definition file (" & FileName & ")"
            Exit Function
        End If

        'Find the channel definition
        vTable = vDataSet.Tables("Channel")
        ' A file without a Channel table is rejected before anything is added.
        If vTable Is Nothing Then
            m_ErrorText = "Error finding Channel definition within file (" & FileName & ")"
            Exit Function
        End If

        vRow = vTable.Rows(0)
        If vRow Is Nothing Then
            m_ErrorText = "Error finding Channel definition within file (" & FileName & ")"
            Exit Function
        End If

        'Get the extended data, if present
        Try
            ' The Extended column is optional. If reading it throws, an empty string is used
            ' instead.
            vExtended = vRow("Extended")
        Catch ex As Exception
            vExtended = ""
        End Try

        ' The "Imported " prefix sets the imported channel apart from others with the same name.
        Name = "Imported " & vRow("Name")

        If ID <> -1 Then
            'Overwrite the existing channel, keeping its flow
            vFlow = GetRow(TABLENAME.CHANNEL, ID)("Flow")
            Try
                ' Any exception while reading columns, such as a missing column or a DBNull cast,
                ' is reported as -1.
                vResult = Update_Channel(ID, Name, vFlow, vRow("FlowSpeed"), vRow("TransSpeed"), vRow("Amplitude"), vRow("Comment"), vRow("ChannelType"), vExtended)
            Catch
                vResult = -1
            End Try
            vNewID = ID
        Else
            'Add a new channel
            Try
                vResult = Add_Channel(Name, vRow("Flow"), vRow("FlowSpeed"), vRow("TransSpeed"), vRow("Amplitude"), vRow("Comment"), vRow("ChannelType"), vExtended, False)
            Catch
                vResult = -1
            End Try
            ' For a new channel, the return value from Add_Channel is the new key.
            vNewID = vResult
        End If

        If vResult = -1 Then
            m_ErrorText = "Error importing the Channel definition data (" & FileName & ")"
            Exit Function
        End If

        'Suspend events while the labels are added
        EventsEnabled = False

        Try
            'Add the labels
            vLabels = vRow.GetChildRows("Channel_Label")
            ' vRow is reused as the label row, because the channel row is not needed after this point.
            For Each vRow In vLabels
                vLabelID = Add_Label(vNewID, vRow("Name"), vRow("Octal"), vRow("EquipID"), vRow("SDISpecified"), vRow("SSM"), vRow("Comment"), vRow("Name00"), vRow("Name01"), vRow("Name10"), vRow("Name11"), vRow("Logged"))

                'Add the label data items
                vDataItems = vRow.GetChildRows("Label_LabelDataItem")
                For Each vDataItemRow In vDataItems
                    'Find the receive row with no SDI
                    vReceives = vDataItemRow.GetChildRows("LabelDataItem_LabelDIReceive")
                    ' After this loop, vReceiveRow holds the receive row with an empty SDI. If no row
                    ' has an empty SDI, it holds the last row, and that row's InitialValue is used
                    ' below.
                    For Each vReceiveRow In vReceives
                        If vReceiveRow("SDI") = "" Then
                            Exit For
                        End If
                    Next

                    ' The data item takes its initial value from the receive row that has no SDI.
                    vDataItemID = Add_LabelDataItem(vLabelID, vDataItemRow("Name"), vDataItemRow("ConvType"), vDataItemRow("ConvForm"), vDataItemRow("MSBPos"), vDataItemRow("MSBWeight"), vDataItemRow("FieldLength"), vDataItemRow("Sign"), vDataItemRow("Units"), vReceiveRow("InitialValue"), vDataItemRow("Comment"), vDataItemRow("Precision"))

                    'Update the receive rows for each SDI
                    For Each vReceiveRow In vReceives
                        If vReceiveRow("SDI") <> "" Then
                            ' Takes the first existing receive row for this data item and SDI, then
                            ' overwrites its initial value from the file.
                            vReceiveID = GetRows(TABLENAME.LABELDIRECEIVE, "ID_0 = " & CStr(vDataItemID) & " AND SDI = '" & vReceiveRow("SDI") & "'")(0)("ID")
                            Update_LabelDIReceive(vReceiveID, vDataItemID, vReceiveRow("SDI"), vReceiveRow("InitialValue"))
                        End If
                    Next
                Next
            Next
        Finally
            ' Events are turned back on whether or not the loops above complete.
            EventsEnabled = True
        End Try

        'Return the channel ID
        ID = vNewID
        ' ID returns the key of the new or overwritten channel.
        Import_Channel = True

    End Function

    Public Function Import_RT(ByVal FileName As String, ByRef ID As Long, ByRef Name As String) As Boolean

        'Imports a RT definition from a file, either as a new RT or over an existing one

        Dim vDoubleWord As Boolean, vLogged As Boolean
        Dim vMessageID As Long, vResult As Long
        Dim vRow As DataRow, vWordRow As DataRow, vDataItemRow As DataRow, vReceiveRow As DataRow
        Dim vMessages() As DataRow, vWords() As DataRow, vDataItems() As DataRow, vModeCodeRows() As DataRow
        Dim vNewID As Long
        Dim vRTNumber As Integer
        Dim vTable As DataTable
        Dim vDataSet As DataSet
        Dim vDataItemID As Long, vWordID As Long

        'Load the file
        vDataSet = m_DataAccess.LoadXMLFile(FileName)
        If vDataSet Is Nothing Then
            m_ErrorText = "Error importing RT definition (" & FileName & ")"
            Exit Function
        End If

        'Find the RT definition
        vTable = vDataSet.Tables("RT")
        ' A file without an RT table is rejected before anything is added.
        If vTable Is Nothing Then
            m_ErrorText = "Error finding RT definition within file (" & FileName & ")"
            Exit Function
        End If

        vRow = vTable.Rows(0)
        If vRow Is Nothing Then
            m_ErrorText = "Error finding RT definition within file (" & FileName & ")"
            Exit Function
        End If

        Name = "Imported " & vRow("Name")

        If ID <> -1 Then
            'Overwrite the existing RT, keeping its number
            vRTNumber = m_DataAccess.GetRow(TABLENAME.RT, ID)("RTNumber")
            Try
                vResult = Update_RT(ID, Name, vRow("Comment"), vRTNumber)
            Catch
                vResult = -1
            End Try
            vNewID = ID
        Else
            'Add a new RT
            vRTNumber = vRow("RTNumber")
            Try
                vResult = Add_RT(Name, vRow("Comment"), vRTNumber)
            Catch
                vResult = -1
            End Try
            vNewID = vResult
        End If

        If vResult = -1 Then
            ' Every failure, including a read exception, is reported as a duplicate RT number.
            m_ErrorText = "Error importing the RT definition data (" & FileName & "), an RT of that number already exists."
            Exit Function
        End If

        'Add the messages
        vMessages = vRow.GetChildRows("RT_Message")
        ' vRow is reused as the message row, so the RT row is not available after this point.
        For Each vRow In vMessages
            ' Messages are skipped only when the RT number is 31 and the flow is "Tx". Under
            ' MIL-STD-1553, address 31 is the broadcast address, and broadcast receivers do not
            ' transmit.
            If Not vRTNumber = 31 Or Not vRow("Flow") = "Tx" Then

                ' A missing Logged value is treated as not logged.
                If IsDBNull(vRow("Logged")) Then
                    vLogged = False
                Else
                    vLogged = vRow("Logged")
                End If

                ' Under MIL-STD-1553, subaddresses 0 and 31 carry mode codes. Those messages are
                ' looked up under the imported RT by flow and the first match is used; where the
                ' RT has none, the message is added.
                vModeCodeRows = Nothing
                If vRow("SubAddress") = "0" Or vRow("SubAddress") = "31" Then
                    'Find the matching mode code message, if the RT already has one
                    vModeCodeRows = m_DataAccess.GetRows(TABLENAME.MESSAGE, "ID_0 = " & CStr(vNewID) & " AND (SubAddress = '0' OR SubAddress = '31') AND Flow = '" & vRow("Flow") & "'", "")
                End If
                If Not vModeCodeRows Is Nothing AndAlso vModeCodeRows.Length > 0 Then
                    vMessageID = vModeCodeRows(0)("ID")
                Else
                    vMessageID = Add_Message(vNewID, vRow("Name"), vRow("Flow"), vRow("comment"), vRow("SubAddress"), vLogged)
                End If

                'Add the words
                vWords = vRow.GetChildRows("Message_Word")
                For Each vWordRow In vWords
                    ' A missing DoubleWord value is treated as a single word.
                    If IsDBNull(vWordRow("DoubleWord")) Then
                        vDoubleWord = False
                    Else
                        vDoubleWord = vWordRow("DoubleWord")
                    End If

                    vWordID = Add_Word(vMessageID, vWordRow("Name"), vWordRow("Comment"), vWordRow("Index"), vDoubleWord)

                    'Add the word data items
                    vDataItems = vWordRow.GetChildRows("Word_WordDataItem")
                    For Each vDataItemRow In vDataItems
                        ' Only the first receive row of each word data item is read, for its
                        ' InitialValue.
                        vReceiveRow = vDataItemRow.GetChildRows("WordDataItem_WordDIReceive")(0)
                        vDataItemID = Add_WordDataItem(vWordID, vDataItemRow("Name"), vDataItemRow("ConvType"), vDataItemRow("ConvForm"), vDataItemRow("MSBPos"), vDataItemRow("MSBWeight"), vDataItemRow("FieldLength"), vDataItemRow("Sign"), vDataItemRow("Units"), vReceiveRow("InitialValue"), vDataItemRow("Comment"), vDataItemRow("Precision"))
                    Next
                Next

            End If
        Next

        'Return the RT ID
        ID = vNewID
        ' ID returns the key of the new or overwritten RT.
        Import_RT = True

    End Function

    Public Function GetRow(ByVal Table As TABLENAME, ByVal ID As Long) As DataRow

        'Return the requested row
        GetRow = m_DataAccess.GetRow(Table, ID)

    End Function

    Public Function GetRows(ByVal Table As TABLENAME, Optional ByVal Filter As String = "", Optional ByVal Sort As String = "") As DataRow()

        'Return the rows matching the filter
        GetRows = m_DataAccess.GetRows(Table, Filter, Sort)

    End Function

    Public Function GetChildRows(ByVal ParentTable As TABLENAME, ByVal ChildTable As TABLENAME, ByVal ID As Long, Optional ByVal Sort As String = "") As DataRow()

        'Return the child rows of the given parent
        GetChildRows = m_DataAccess.GetChildRows(ParentTable, ChildTable, ID, Sort)

    End Function

    Public Function GetRowCount(ByVal Table As TABLENAME, Optional ByVal Filter As String = "") As Long

        'Return the number of rows matching the filter
        GetRowCount = m_DataAccess.GetRowCount(Table, Filter)

    End Function

    Public Function GetFlow(ByVal Table As TABLENAME, ByVal ID As Long) As String

        'Walk up the parent rows until a Flow value is found

        Dim vFlow As String
        Dim vRow As DataRow

        vRow = m_DataAccess.GetParentRow(Table, ID)
        ' vFlow starts as Nothing, which compares equal to "". The walk therefore keeps climbing
        ' until a row gives a non-empty Flow or there is no parent left.
        Do While Not vRow Is Nothing And vFlow = ""
            Try
                ' Throws when this table has no Flow column or the value is DBNull. With no Flow
                ' read, the walk steps to the parent table, keyed by this row's ID.
                vFlow = vRow("Flow")
            Catch
            End Try
            If vFlow = "" Then
                ' The package row has no parent, so the walk ends there.
                If vRow.Table.ParentRelations.Count = 0 Then Exit Do
                Table = m_DataAccess.GetParent(Table)
                ID = vRow("ID")
            End If
            vRow = m_DataAccess.GetParentRow(Table, ID)
        Loop

        ' Returns Nothing, or the empty Flow met, when no ancestor supplies a Flow.
        GetFlow = vFlow

    End Function


End Class
