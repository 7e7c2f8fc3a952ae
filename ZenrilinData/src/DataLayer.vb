' Keeps every entity of a package (buses, channels, labels, RTs, messages, words, data items,
' display pages, transmission schedules and RT emulation sets) in one DataSet whose schema is read
' from a resource embedded in the assembly. TableSchema maps each TABLENAME value to its DataTable
' name and to a running next-ID counter, which each Add_ method draws from before linking the new
' row to its parent with SetParentRow(GetRow(...)). Update_ methods find a row by ID and edit it
' between BeginEdit and EndEdit. Navigation methods look relations up by the name Parent_Child and
' treat a table's first parent relation as its owner. Load and Clear reset the counters and set
' the XML prefix that SaveEntity searches for, so one of them should run before entities are added
' or saved.
Option Explicit On
Imports System.xml
Imports System.Data
Imports System.IO

Friend Class DataLayer

    Private m_DataSet As DataSet            'The underlying data.  All objects access this in some way or other
    Private m_Initialised As Boolean = False    'True if this layer is ready for use.

    ''' <summary>
    ''' Besides naming the DataSet, this value becomes the XML namespace prefix in Clear and the
    ''' root element name in SaveEntity, and SaveEntity builds its search text from it.
    ''' </summary>
    Private m_Name As String        'The name of this instance of the Zenrilin dataset


    ''' <summary>
    ''' The getter reads HasChanges, so any row added, edited or deleted since the last
    ''' AcceptChanges makes it True. Assigning False commits every pending change through
    ''' AcceptChanges; assigning True has no effect.
    ''' </summary>
    Public Property Modified() As Boolean
        Get
            Modified = m_DataSet.HasChanges()
        End Get
        Set(ByVal Value As Boolean)
            If Not Value Then
                m_DataSet.AcceptChanges()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reports whether the constructor read the embedded schema; nothing in the class sets it again
    ''' afterwards.
    ''' </summary>
    Public ReadOnly Property Initialised() As Boolean
        Get
            Initialised = m_Initialised
        End Get
    End Property

    ''' <summary>
    ''' One slot per table: the DataTable name used by every lookup in this class and the counter
    ''' GetNextID hands out. Names are filled once by the constructor, counters are zeroed by Clear
    ''' and raised past the highest stored ID by Load.
    ''' </summary>
    Private Structure DATATABLES
        Dim TableName As String     'The name of the table
        Dim NextID As Long          'Keeps track of the next available ID for the table
    End Structure
    ''' <summary>
    ''' Declares 26 slots, indexes 0 through 25, addressed by casting a TABLENAME value. The
    ''' constructor names 25 of them, and ResolveTableName and Load scan only from index 1 upward.
    ''' </summary>
    Private TableSchema(25) As DATATABLES

    Private Function GetNextID(ByVal Table As TABLENAME) As Long
        ' As the Zenrilin.xsd parses in random manner, we cannot be sure of
        ' a table's existence prior to Load being successfully executed.
        ' As a result, null ID's are possible until load is executed.

        ' returns the next available ID
        ' and increments the recorded max for the table.
        GetNextID = TableSchema(Table).NextID
        ' Post-increment: with NextID at 8 the caller gets 8 and the slot then holds 9. The
        ' counter only grows until Clear or Load resets it, so an ID freed by DeleteRow, or taken
        ' by an Add_ call that then failed, is not handed out again in the meantime.
        TableSchema(Table).NextID = TableSchema(Table).NextID + 1
    End Function

    ''' <summary>
    ''' Builds the relation name as ParentTableName_ChildTableName, so CHANNEL and LABEL give
    ''' "Channel_Label". GetChildRows, GetChildRowCount and LoadChildEntities find relations only by
    ''' this name, so the schema's relations must follow the same pattern.
    ''' </summary>
    Private Function ResolveRelationshipName(ByVal ParentTable As TABLENAME, ByVal ChildTable As TABLENAME) As String
        Return TableSchema(ParentTable).TableName & "_" & TableSchema(ChildTable).TableName
    End Function

    ''' <summary>
    ''' Linear search from index 1 to 25 with an exact, case-sensitive String comparison, used to
    ''' turn a DataTable's name back into a TABLENAME while walking relations. When no entry
    ''' matches, the result is never assigned and the function returns the enum's zero value.
    ''' </summary>
    Public Function ResolveTableName(ByVal TableName As String) As TABLENAME
        Dim I As Integer
        For I = 1 To TableSchema.GetUpperBound(0)
            If TableSchema(I).TableName = TableName Then
                ResolveTableName = CType(I, TABLENAME)
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads only the schema; no data rows exist until Load or an Add_ call. The name passed in
    ''' names the DataSet and is reused later as the XML prefix and root element.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        ' load the schema from within the dll
        ' assign the tablenames at this point too.
        Dim Zeusxsd As IO.Stream
        Dim ExecAssembly As System.Reflection.Assembly
        ExecAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Zeusxsd = ExecAssembly.GetManifestResourceStream("Zenrilin_Data.Zenrilin.xsd")
        ' The handler is armed after the resource is fetched, so a missing resource (a Nothing
        ' stream that then fails on Close) or an unreadable schema both end at schemaLoadError.
        On Error GoTo schemaLoadError
        m_Name = Name
        m_DataSet = New DataSet(m_Name)
        m_DataSet.ReadXmlSchema(Zeusxsd)
        ' Table names are assigned only after the schema has loaded; on failure every slot keeps a
        ' Nothing name and m_Initialised stays False.
        Zeusxsd.Close()
        TableSchema(TABLENAME.PACKAGE).TableName = "Package"
        TableSchema(TABLENAME.ARINC429).TableName = "ARINC429"
        TableSchema(TABLENAME.MILSTD1553).TableName = "MILSTD1553"
        TableSchema(TABLENAME.CHANNEL).TableName = "Channel"
        TableSchema(TABLENAME.LABEL).TableName = "Label"
        TableSchema(TABLENAME.RT).TableName = "RT"
        TableSchema(TABLENAME.MESSAGE).TableName = "Message"
        TableSchema(TABLENAME.WORD).TableName = "Word"
        TableSchema(TABLENAME.TRANSMISSIONDEF).TableName = "TransmissionDef"
        ' TIMINGSET maps to the table named "Set", so relation names built from it read, for
        ' example, "TransmissionDef_Set".
        TableSchema(TABLENAME.TIMINGSET).TableName = "Set"
        TableSchema(TABLENAME.MINORCYCLE).TableName = "MinorCycle"
        TableSchema(TABLENAME.TRANSMITITEM).TableName = "TransmitItem"
        TableSchema(TABLENAME.TRANSMITVALUE).TableName = "TransmitValue"
        TableSchema(TABLENAME.LABELDATAITEM).TableName = "LabelDataItem"
        TableSchema(TABLENAME.WORDDATAITEM).TableName = "WordDataItem"
        TableSchema(TABLENAME.LABELDIRECEIVE).TableName = "LabelDIReceive"
        TableSchema(TABLENAME.WORDDIRECEIVE).TableName = "WordDIReceive"
        TableSchema(TABLENAME.PAGEITEM).TableName = "PageItem"
        TableSchema(TABLENAME.PAGE).TableName = "Page"
        TableSchema(TABLENAME.PAGEGROUP).TableName = "PageGroup"
        TableSchema(TABLENAME.DISPLAYDEF).TableName = "DisplayDef"
        TableSchema(TABLENAME.RTEMRT).TableName = "RTemRT"
        TableSchema(TABLENAME.RTEMTRANSMITITEM).TableName = "RTemTransmitItem"
        TableSchema(TABLENAME.RTEMTRANSMITVALUE).TableName = "RTemTransmitValue"
        TableSchema(TABLENAME.RTEMSET).TableName = "RTemSet"
        m_Initialised = True
        Exit Sub
schemaLoadError:
        m_Initialised = False
    End Sub

    ''' <summary>
    ''' DataSet.Clear removes rows only, so the schema and its relations survive. The prefix is then
    ''' restored and every counter zeroed, so the next Add_ on any table gets ID 0.
    ''' </summary>
    Public Sub Clear()
        m_DataSet.Clear()
        ' SaveEntity finds an entity in GetXml output by the text "TableName prefix:ID=", so the
        ' prefix must equal m_Name; in this class only Clear sets it.
        m_DataSet.Prefix = m_Name
        ' Counters are reset one by one, so a table added to TABLENAME needs a line here as well
        ' as a name in the constructor.
        TableSchema(TABLENAME.PACKAGE).NextID = 0
        TableSchema(TABLENAME.ARINC429).NextID = 0
        TableSchema(TABLENAME.MILSTD1553).NextID = 0
        TableSchema(TABLENAME.CHANNEL).NextID = 0
        TableSchema(TABLENAME.LABEL).NextID = 0
        TableSchema(TABLENAME.RT).NextID = 0
        TableSchema(TABLENAME.MESSAGE).NextID = 0
        TableSchema(TABLENAME.WORD).NextID = 0
        TableSchema(TABLENAME.TRANSMISSIONDEF).NextID = 0
        TableSchema(TABLENAME.TIMINGSET).NextID = 0
        TableSchema(TABLENAME.MINORCYCLE).NextID = 0
        TableSchema(TABLENAME.TRANSMITITEM).NextID = 0
        TableSchema(TABLENAME.TRANSMITVALUE).NextID = 0
        TableSchema(TABLENAME.LABELDATAITEM).NextID = 0
        TableSchema(TABLENAME.WORDDATAITEM).NextID = 0
        TableSchema(TABLENAME.LABELDIRECEIVE).NextID = 0
        TableSchema(TABLENAME.WORDDIRECEIVE).NextID = 0
        TableSchema(TABLENAME.PAGEITEM).NextID = 0
        TableSchema(TABLENAME.PAGE).NextID = 0
        TableSchema(TABLENAME.PAGEGROUP).NextID = 0
        TableSchema(TABLENAME.DISPLAYDEF).NextID = 0
        TableSchema(TABLENAME.RTEMRT).NextID = 0
        TableSchema(TABLENAME.RTEMTRANSMITITEM).NextID = 0
        TableSchema(TABLENAME.RTEMTRANSMITVALUE).NextID = 0
        TableSchema(TABLENAME.RTEMSET).NextID = 0
    End Sub

    ''' <summary>
    ''' Clear runs before reading, so even a failed load leaves the previous data gone and returns
    ''' False. On success the counters are rebuilt from the stored IDs and AcceptChanges marks the
    ''' freshly read rows unchanged, so Modified reads False straight after.
    ''' </summary>
    Public Function Load(ByVal FileName As String) As Boolean
        ' loads the data from the xml file from disk
        ' returns true if the operation was sucessful
        ' returns false if not.
        Dim TblName As String
        Dim I As Integer
        Dim MaxIDCol As DataColumn
        Load = True
        Clear()
        Try
            ' XmlReadMode.ReadSchema also reads any inline schema the file carries, on top of the
            ' embedded schema already in the DataSet.
            m_DataSet.ReadXml(FileName, XmlReadMode.ReadSchema)
        Catch
            Load = False
            Exit Function
        End Try

        ' now update the XXXTable.NextID variable.
        ' need to locate the max ID for each table and then set NextID accordingly.
        For I = 1 To TableSchema.GetUpperBound(0)
            ' Rebuilds each counter from the data; an empty table keeps the 0 that Clear set.
            TblName = TableSchema(I).TableName
            If m_DataSet.Tables(TblName).Rows.Count > 0 Then
                ' An expression column with the aggregate Max(ID) holds the same value in every
                ' row, so the first row is enough to read it.
                MaxIDCol = m_DataSet.Tables(TblName).Columns.Add("MaxID", System.Type.GetType("System.Int32"), "Max(ID)")
                ' IDs 0, 3 and 7 give MaxID 7 and NextID 8, so new rows never collide with loaded
                ' ones.
                TableSchema(I).NextID = CType(m_DataSet.Tables(TblName).Rows(0).Item("MaxID") + 1, Long)
                ' The helper column is removed straight away so the table's schema, and the XML
                ' that Save writes, stay as they were.
                m_DataSet.Tables(TblName).Columns.Remove(MaxIDCol)
            End If
        Next

        ' now everything set up
        m_DataSet.AcceptChanges()
    End Function

    ''' <summary>
    ''' WriteXml without a mode writes the data only, with no inline schema, so Load relies on the
    ''' embedded schema to read it back.
    ''' </summary>
    Public Function Save(ByVal FileName As String) As Boolean
        ' saves the data to disk
        ' at the moment just saves the XML file
        ' if it works returns TRUE, if not returns FALSE.
        Save = True
        ' Only the write is guarded; when it throws, the result is False and AcceptChanges is
        ' skipped, so pending changes stay pending and Modified keeps its value.
        Try
            m_DataSet.WriteXml(FileName)
        Catch
            Save = False
        End Try
        ' Commits pending changes once written, so Modified reads False afterwards.
        If Save Then m_DataSet.AcceptChanges()
    End Function

    ''' <summary>
    ''' Works on text rather than rows: where relations are nested, child elements sit inside their
    ''' parent's element in GetXml output, so the cut-out fragment carries those children with it.
    ''' </summary>
    Public Function SaveEntity(ByVal Table As TABLENAME, ByVal FileName As String, ByVal ID As Long) As Boolean
        ' Saves a given entity from the dataset to its own file.
        ' At the moment, it accomplishes this by selecting the substring within
        ' the whole dataset xml that represents the entity we want to save.
        ' It then writes this to the new file with the correct hdr, tlr
        ' to conform to the original schema.
        SaveEntity = True
        Dim strXML As String
        Dim FileHandle As StreamWriter
        ' The first Mid$ keeps everything from the opening tag onward, e.g. table Label, prefix
        ' Pkg and ID 12 search for <Label Pkg:ID="12". The second keeps up to the first closing
        ' tag of that name: with "</Label>" at position 100 the kept length is 100 + 5 + 2 = 107,
        ' which ends on its ">".
        strXML = m_DataSet.GetXml()

        ' workout the selection code
        strXML = Mid$(strXML, InStr(strXML, "<" & TableSchema(Table).TableName + " " & m_Name & ":ID=" & """" & ID & """"))
        ' this leaves us with the correct substring, but has left the trailer for the
        ' next table in the whole dataset.
        strXML = Mid$(strXML, 1, InStr(strXML, "</" & TableSchema(Table).TableName & ">") + TableSchema(Table).TableName.Length + 2)
        ' Wraps the fragment in an XML declaration and a root element named prefix:prefix that
        ' declares the namespace for that prefix, so the written file parses on its own.
        strXML = "<?xml version=""1.0""?>" & vbCrLf & "<" & m_Name & ":" & m_Name & " xmlns:" & m_Name & "=""http://www.vendor.example/zenrilin.xsd"">" & vbCrLf & "      " & strXML
        strXML = strXML + vbCrLf & "</" & m_Name & ":" & m_Name & ">"
        Try
            ' Errors from creating or writing the file (for example a bad path) are the only ones
            ' turned into a False result.
            FileHandle = New StreamWriter(FileName)
            FileHandle.Write(strXML)
            FileHandle.Close()
        Catch
            SaveEntity = False
        End Try
    End Function

    ' this is strictly temp code
    Public Function LoadXMLFile(ByVal FileName As String) As DataSet
        ' Reads into a new DataSet, separate from m_DataSet, with tables and columns inferred from
        ' the file itself rather than from the embedded schema.
        Dim ds As DataSet
        ds = New DataSet
        Try
            ' If ReadXml throws, the function exits before assigning its result and returns
            ' Nothing.
            ds.ReadXml(FileName, XmlReadMode.InferSchema)
        Catch
            Exit Function
        End Try
        LoadXMLFile = ds
    End Function

    ''' <summary>
    ''' Copies a subtree from another DataSet into m_DataSet. parentrow belongs to the source data,
    ''' while ParentID is the ID its copy already has in m_DataSet under ParentTable. Each copy gets
    ''' a fresh ID from GetNextID instead of its source ID, so copied rows cannot collide with rows
    ''' already present, and children are linked to the copied parent.
    ''' </summary>
    Private Sub LoadChildEntities(ByVal parentrow As DataRow, ByVal ParentID As Long, _
                                 ByVal ParentTable As TABLENAME, ByVal ChildTable As TABLENAME)
        On Error GoTo ErrorHandler
        ' Loads each new data entity and creates appropriate relationships
        ' in the planned new dataset.
        ' this is done by getting all the child rows of ChildTable, and copying 
        ' each of them into the new dataset in the correct relationship.
        ' the function recurses when it encounters a 'nested' relationship,
        ' and there is another child table to consider.
        Dim rel As DataRelation
        Dim relatedrows() As DataRow
        Dim relatedrow As DataRow
        Dim NewRow As DataRow
        Dim col As DataColumn

        ' for each child entity respectively
        ' avoid data corruption in (say) MINORCYCLE where there may be a TransmitItem
        ' which is for MSGSOURCE or MSGDEST and hence will have an unresolved ref.
        relatedrows = parentrow.GetChildRows(ResolveRelationshipName(ParentTable, ChildTable))
        For Each relatedrow In relatedrows
            NewRow = m_DataSet.Tables(TableSchema(ChildTable).TableName).NewRow
            ' The fresh ID is set first so that the column loop below, which skips ID, cannot
            ' overwrite it with the source value.
            NewRow.Item("ID") = GetNextID(ChildTable)
            ' Assign all data fields
            On Error Resume Next
            ' Resume Next makes each column copy best effort: a source column the target table
            ' lacks, or a value the target column cannot take, is skipped while the remaining
            ' columns still copy.
            For Each col In relatedrow.Table.Columns
                If col.ColumnName = "ID" Then
                    ' do nothing
                Else
                    NewRow.Item(col.ColumnName) = relatedrow(col.ColumnName)
                End If
            Next
            ' Normal handling resumes here, so a failure while linking or adding the row ends the
            ' whole copy at ErrorHandler and leaves rows already added in place. GetRow below
            ' finds the copied parent by its new ID and, as a side effect, fills that parent's
            ' null Boolean and String fields.
            On Error GoTo ErrorHandler
            ' assign the parent entity to the newly created child row
            NewRow.SetParentRow(GetRow(ParentTable, ParentID))
            ' Add the new row to the table
            m_DataSet.Tables(TableSchema(ChildTable).TableName).Rows.Add(NewRow)

            ' look for children
            rel = Nothing
            ' Only the first nested child relation of the source table is followed. When none is
            ' nested the loop leaves rel on the last relation it visited, or Nothing when the
            ' table has none, which is why the Nested test is repeated after the loop.
            For Each rel In relatedrow.Table.ChildRelations
                If rel.Nested Then
                    ' only map if nested (i.e have a child table).
                    Exit For
                End If
            Next
            If Not rel Is Nothing AndAlso rel.Nested Then
                ' Recurses with the source row and the copy's new ID, so grandchildren attach to
                ' the copy; the child TABLENAME comes from ResolveTableName on the source
                ' relation's child table name.
                LoadChildEntities(relatedrow, CType(NewRow.Item("ID"), Long), ChildTable, ResolveTableName(rel.ChildTable.TableName))
            End If
        Next
' Reached both on error and when the loop finishes; nothing is reported to the caller either way.
ErrorHandler:
    End Sub

    Public Function GetRow(ByVal Table As TABLENAME, ByVal ID As Long) As DataRow
        ' Returns a dataset row for the data entity thats run in the required table
        ' and has the corresponding ID.
        ' If it does not exist, get row returns null.
        Dim dt As New DataTable
        Dim rows() As DataRow
        Dim col As DataColumn

        GetRow = Nothing
        dt = m_DataSet.Tables(TableSchema(Table).TableName)
        ' The filter text embeds the Long directly, e.g. "ID = 12"; if several rows shared an ID,
        ' the first one Select returns would be used.
        rows = dt.Select("ID = " & ID)
        If rows.Length > 0 Then
            ' Modification to ensure that database returns 0 or ""
            ' rather than DBNull when unassigned
            ' required because XML schema can not handle DBNull.
            For Each col In dt.Columns
                ' The defaults are written back into the stored row, so the DataSet treats them as
                ' edits that HasChanges and Modified see. Columns of other types, such as numbers
                ' and dates, stay DBNull.
                If IsDBNull(rows(0)(col)) Then
                    If col.DataType Is Type.GetType("System.Boolean") Then rows(0)(col) = False
                    If col.DataType Is Type.GetType("System.String") Then rows(0)(col) = ""
                End If
            Next
            GetRow = rows(0)
        End If
    End Function

    Public Function GetRows(ByVal Table As TABLENAME, Optional ByVal Filter As String = "", _
                            Optional ByVal Sort As String = "") _
            As DataRow()
        ' Returns a collection of dataset rows for the data entity that is in the
        ' required table, and matches the filter, in the order specified by Sort.
        ' format string for Filter should be BusName = 'ARINC429'
        ' GetRows returns an empty array if no matching rows are found
        Dim dt As New DataTable
        Dim rows() As DataRow
        Dim row As DataRow
        Dim col As DataColumn

        GetRows = Nothing
        dt = m_DataSet.Tables(TableSchema(Table).TableName)
        ' Each combination of empty and non-empty Filter and Sort goes to its own Select overload;
        ' Sort names columns with optional ASC or DESC, e.g. "Index DESC", and Select("", Sort)
        ' sorts every row.
        If Filter = "" Then
            If Sort = "" Then
                rows = dt.Select()
            Else
                rows = dt.Select("", Sort)
            End If
        Else
            If Sort = "" Then
                rows = dt.Select(Filter)
            Else
                rows = dt.Select(Filter, Sort)
            End If
        End If

        ' Modification to ensure that database returns 0 or ""
        ' rather than DBNull when unassigned
        ' required because XML schema can not handle DBNull.
        For Each col In dt.Columns
            ' Same DBNull defaulting as GetRow, applied to each returned row; columns form the
            ' outer loop and rows the inner one, which gives the same result in either order.
            For Each row In rows
                If IsDBNull(row(col)) Then
                    If col.DataType Is Type.GetType("System.Boolean") Then row(col) = False
                    If col.DataType Is Type.GetType("System.String") Then row(col) = ""
                End If
            Next
        Next
        GetRows = rows
    End Function

    Public Function GetChildRows(ByVal ParentTable As TABLENAME, ByVal ChildTable As TABLENAME, _
                                ByVal ID As Long, _
                                Optional ByVal Sort As String = "") As DataRow()
        ' get all the rows in ChildTable that have ParentTable ( with ID ID) as parent row.
        On Error GoTo GetChildError

        Dim ParentRow As DataRow
        Dim ChildRows() As DataRow
        ' With a Sort key the child table is filtered on its ID_0 column, which must hold the
        ' parent's ID, and ParentTable plays no part, so an unknown parent simply gives an empty
        ' array. Without Sort the parent row is fetched and its children come through the
        ' Parent_Child relation, so a missing parent throws and ends at GetChildError.
        If Sort <> "" Then
            ChildRows = m_DataSet.Tables(TableSchema(ChildTable).TableName).Select("ID_0 = " & ID, Sort)
        Else
            ParentRow = m_DataSet.Tables(TableSchema(ParentTable).TableName).Select("ID = " & ID)(0)
            ChildRows = ParentRow.GetChildRows(ResolveRelationshipName(ParentTable, ChildTable))
        End If
        Return ChildRows
' Reached only on error; the function then returns Nothing rather than an empty array, which is
' why ReIndex tests for Nothing.
GetChildError:
    End Function

    ''' <summary>
    ''' Select excludes rows marked deleted by DeleteRow, so counts drop as soon as a row is
    ''' deleted, before any AcceptChanges.
    ''' </summary>
    Public Function GetRowCount(ByVal Table As TABLENAME, Optional ByVal Filter As String = "") As Long
        ' returns the number of rows in Table
        On Error GoTo RowCountErr
        If Filter = "" Then
            Return m_DataSet.Tables(TableSchema(Table).TableName).Select().Length
        Else
            Dim Rows() As DataRow
            Rows = m_DataSet.Tables(TableSchema(Table).TableName).Select(Filter)
            Return Rows.Length
        End If
RowCountErr:
        ' Return Nothing in a Long function yields 0, so a bad filter or unknown table reports
        ' zero rows.
        Return Nothing
    End Function

    Public Function GetChildRowCount(ByVal ParentTable As TABLENAME, ByVal ChildTable As TABLENAME, _
                                     ByVal ID As Long) As Long
        ' for ParentTable,ID get all child rows of ChildTable and return count
        On Error GoTo GetChildCountIDError
        Dim ParentRow As DataRow
        Dim ChildRows() As DataRow

        ' Select(...)(0) throws when the parent ID is absent; the handler below then returns 0.
        ParentRow = m_DataSet.Tables(TableSchema(ParentTable).TableName).Select("ID = " & ID)(0)
        ChildRows = ParentRow.GetChildRows(ResolveRelationshipName(ParentTable, ChildTable))
        Return ChildRows.Length
GetChildCountIDError:
        Return Nothing
    End Function

    Public Function GetParentage(ByVal Table As TABLENAME, ByVal ID As Long, _
                                 Optional ByVal IncludeBusType As Boolean = True, _
                                 Optional ByRef Flow As String = "", _
                                 Optional ByVal IncludeChannel As Boolean = True) As String
        ' returns the fully resolved parentage of the Table entity with ID ID.
        ' So GetParentage(LABEL,0) might return ARINC 429 > CHANNEL 0001 > LABEL 001.
        On Error GoTo GetParentageError
        Dim row As DataRow
        Dim ParentageName As String = ""
        Dim ItemName As String

        ' Load first row
        row = m_DataSet.Tables(TableSchema(Table).TableName).Select("ID = " & ID)(0)

        ' Walks up one generation per pass, prepending each name. For a Label "ALT (203)" under
        ' Channel "Left" under an ARINC429 bus: pass one gives "ALT (203) > ", pass two "Left >
        ' ALT (203) > ", pass three stops at the bus table, and the prefix and trim below give
        ' "ARINC 429 > Left > ALT (203)".
        Do Until row Is Nothing
            ' if table = arinc 429 or milstd 1553 then
            If Table = TABLENAME.ARINC429 Or Table = TABLENAME.MILSTD1553 Then Exit Do
            ' Flow is overwritten by each Channel or Message passed, so it ends with the value of
            ' the last one met on the way up.
            If Table = TABLENAME.CHANNEL Or Table = TABLENAME.MESSAGE Then Flow = CType(row("Flow"), String)
            ' With IncludeChannel False the channel level is left out of the text, but its Flow is
            ' still captured above.
            If Table = TABLENAME.CHANNEL And Not IncludeChannel Then
                ItemName = ""
            Else
                ItemName = GetItemName(Table, row)
            End If

            ' Empty names are skipped, including the Nothing that GetItemName yields when it
            ' cannot build a name, because in VB a Nothing string compares equal to "".
            If ItemName <> "" Then
                ParentageName = ItemName + " > " + ParentageName
            End If
            ' Move To Parent
            row = row.GetParentRow(m_DataSet.Tables(TableSchema(Table).TableName).ParentRelations(0))
            ' The first parent relation is taken as the owning one for each table, and Table is
            ' moved to that relation's parent table even when no parent row exists; the loop then
            ' ends on a Nothing row. For a table with no parent relation, indexing
            ' ParentRelations(0) throws and control drops to the label below.
            Table = ResolveTableName(m_DataSet.Tables(TableSchema(Table).TableName).ParentRelations(0).ParentTable.TableName)
        Loop
' Reached both after the loop and on any error, so whatever chain was built so far is still
' formatted and returned rather than an error.
GetParentageError:
        ' Table now names where the walk stopped, so the bus prefix is added only when it stopped
        ' at one of the two bus tables.
        If IncludeBusType Then
            If Table = TABLENAME.ARINC429 Then ParentageName = "ARINC 429 > " + ParentageName
            If Table = TABLENAME.MILSTD1553 Then ParentageName = "MIL-STD 1553 > " + ParentageName
        End If
        ' Strips the trailing " > " left by the last prepend; the Length > 3 test keeps an empty
        ' result from reaching Substring.
        If ParentageName.Length > 3 Then ParentageName = ParentageName.Substring(0, ParentageName.Length - 3)
        Return ParentageName
    End Function

    ''' <summary>
    ''' Formats one row's display name for GetParentage. Under Resume Next a missing column or
    ''' failed lookup skips the assignment, so the function returns Nothing, which GetParentage
    ''' treats as an empty name.
    ''' </summary>
    Private Function GetItemName(ByVal Table As TABLENAME, ByVal row As DataRow) As String
        On Error Resume Next
        ' m_Data.XXTable.Name is just Name for all entities except Label and RT
        ' plus this doesn't report empty parents.
        Select Case Table
            Case TABLENAME.LABEL
                ' Labels show their octal code in brackets, e.g. "ALT (203)".
                GetItemName = row.Item("Name") & " (" & row.Item("Octal") & ")"
            Case TABLENAME.LABELDIRECEIVE
                Dim ParentRow As DataRow
                ' although LabelDIReceive has SDI string (allows * => all SDI's
                ' user interface is expecting SDI by number - retrieve this from
                ' the Label's SDI names
                If row.Item("SDI") = "" Then Exit Function
                ' Two hops up: the first call returns the LabelDataItem parent, the second that
                ' item's Label, whose Name00 to Name11 columns hold one name per SDI.
                ParentRow = GetParentRow(TABLENAME.LABELDIRECEIVE, CType(row.Item("ID"), Long))
                ParentRow = GetParentRow(TABLENAME.LABELDATAITEM, CType(ParentRow.Item("ID"), Long))
                ' SDI "01" reads column Name01 and shows as that name followed by "(01)"; an SDI
                ' that names no such column, such as "*", fails quietly and leaves the result
                ' Nothing.
                GetItemName = ParentRow.Item("Name" & row.Item("SDI")) & " (" & row.Item("SDI") & ")"
            Case TABLENAME.RT
                ' RTs show their terminal number, e.g. "Nav (5)".
                GetItemName = row.Item("Name") & " (" & row.Item("RTNumber") & ")"
            Case TABLENAME.MESSAGE
                GetItemName = row.Item("Name") & " (" & row.Item("SubAddress") & ")"
            Case TABLENAME.WORD
                Dim IsDoubleWord As Boolean
                ' A null DoubleWord is read as False because CType on DBNull would throw.
                If IsDBNull(row.Item("DoubleWord")) Then
                    IsDoubleWord = False
                Else
                    IsDoubleWord = CType(row.Item("DoubleWord"), Boolean)
                End If
                If IsDoubleWord Then
                    ' + binds tighter than &, so the second number is Index plus one: Index 4
                    ' shows as "Name (4+5)".
                    GetItemName = row.Item("Name") & " (" & row.Item("Index") & "+" & row.Item("Index") + 1 & ")"
                Else
                    GetItemName = row.Item("Name") & " (" & row.Item("Index") & ")"
                End If
            Case Else
                ' Every other table is shown by its Name column alone.
                GetItemName = row.Item("Name")
        End Select

    End Function

    Public Function GetParentRow(ByVal Table As TABLENAME, ByVal ID As Long) As DataRow
        '  return parent for entity of type Table & ID ID
        Dim ChildRow As DataRow
        ' No error handler: an unknown ID makes Select(...)(0) throw to the caller.
        ChildRow = m_DataSet.Tables(TableSchema(Table).TableName).Select("ID = " & ID)(0)
        ' The parent comes through the table's first parent relation, the same one GetParentage
        ' follows.
        GetParentRow = ChildRow.GetParentRow(m_DataSet.Tables(TableSchema(Table).TableName).ParentRelations(0))
    End Function

    Public Function GetParent(ByVal Table As TABLENAME) As Long
        ' returns the parent for the specified entity if it is defined
        ' returns -1 if the entity has no parent or an error is thrown

        Dim row As DataRow
        On Error GoTo GetParentError

        ' Learns the parent table from data rather than from the schema: it takes the table's
        ' first row, whatever entity that is, and follows its first parent relation.
        row = m_DataSet.Tables(TableSchema(Table).TableName).Select()(0)
        row = row.GetParentRow(m_DataSet.Tables(TableSchema(Table).TableName).ParentRelations(0))
        ' An empty table, a table without a parent relation, or a first row with no parent
        ' (row.Table then fails on Nothing) all end at the handler and give -1; otherwise the
        ' TABLENAME is returned as a Long.
        Return ResolveTableName(row.Table.TableName)

GetParentError:
        Return -1
    End Function

    Public Function GetNextIndex(ByVal Table As TABLENAME, ByVal ParentID As Long) As Long
        ' get the next free index for assignation to the table
        ' do it by taking the parent table, parent id and index of the
        ' last child in the chain
        Dim ChildRows() As DataRow
        ' This uses the sorted path of GetChildRows (ID_0 filter, ascending Index), which ignores
        ' the parent table, so it works even when GetParent returns -1.
        ChildRows = GetChildRows(GetParent(Table), Table, ParentID, "Index")
        ' The last row holds the highest Index, so indexes 0, 1 and 4 give 5; with no children the
        ' result is never assigned and is 0.
        If ChildRows.Length > 0 Then
            ' there are existing children
            GetNextIndex = CType(ChildRows(ChildRows.Length - 1).Item("Index") + 1, Long)
        End If
        ChildRows = Nothing
    End Function

    Public Function ReIndex(ByVal Table As TABLENAME, ByVal ParentID As Long)
        ' recalculate sequential index positions for ordered child elements
        ' do it my pulling all childern of parent with ParentID
        Dim Idx As Integer
        Dim ChildRows() As DataRow
        Dim ChildRow As DataRow
        ' Uses the unsorted relation path of GetChildRows, so it needs GetParent to resolve a real
        ' table; if any lookup fails, GetChildRows returns Nothing and no row changes.
        ChildRows = GetChildRows(GetParent(Table), Table, ParentID)
        Idx = 0
        If Not ChildRows Is Nothing Then
            ' Renumbers 0, 1, 2 and so on in the order GetChildRows returned the children, closing
            ' gaps left by deletions: children at 0, 2 and 5 in that order become 0, 1 and 2.
            For Each ChildRow In ChildRows
                ChildRow.Item("Index") = Idx
                Idx = Idx + 1
            Next
        End If
    End Function


    Public Function DeleteRow(ByVal Table As TABLENAME, ByVal ID As Long) As Long
        ' deletes an entity with key ID from Table
        Dim dt As New DataTable
        Dim rows() As DataRow
        dt = m_DataSet.Tables(TableSchema(Table).TableName)
        ' Returns 0 when a row was found and -1 when the ID is unknown.
        rows = dt.Select("ID = " & ID)
        If rows.Length <> 0 Then
            ' Delete marks a committed row as Deleted until AcceptChanges removes it, and drops a
            ' row added since the last commit at once; either way Select no longer returns it.
            rows(0).Delete()
            Return 0
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Value arrives as text and the row converts it to the column's type, so "True" suits a
    ''' Boolean column and "12" a numeric one. A failed conversion, unknown field or unknown ID
    ''' returns -1; on success the result is never assigned, so the caller gets 0, as with each
    ''' Update_ method below.
    ''' </summary>
    Public Function UpdateSingleField(ByVal Table As TABLENAME, ByVal Field As String, ByVal ID As Long, ByVal Value As String) As Long
        ' updates the FIELD with VALUE in entity with key ID from TABLE
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateFieldError
        dt = m_DataSet.Tables(TableSchema(Table).TableName)
        rows = dt.Select("ID = " & ID)
        ' BeginEdit defers change events and constraint checks to EndEdit, so the change is
        ' validated once as a whole edit.
        rows(0).BeginEdit()
        rows(0).Item(Field) = Value
        rows(0).EndEdit()
        Exit Function
UpdateFieldError:
        Return -1
    End Function

    ''' <summary>
    ''' Moves an entity under another parent of ParentTable and optionally sets its position; the
    ''' old parent's remaining children keep their Index values until ReIndex renumbers them.
    ''' </summary>
    Public Function UpdateParentID(ByVal Table As TABLENAME, ByVal ID As Long, ByVal ParentTable As TABLENAME, _
                                   ByVal NewParentID As Long, Optional ByVal NewIndex As Integer = -1) As Long
        ' changes the parent of entity with ID ID from TABLE to ID NEWPARENTID in PARENTTABLE
        ' you can optionally set a new index value NEWINDEX.
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateFieldError
        dt = m_DataSet.Tables(TableSchema(Table).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        ' -1 means keep the current Index.
        If NewIndex <> -1 Then
            rows(0).Item("Index") = NewIndex
        End If
        ' GetRow looks the new parent up in m_DataSet, and SetParentRow writes that parent's key
        ' into this row's link column.
        rows(0).SetParentRow(GetRow(ParentTable, NewParentID))
        rows(0).EndEdit()
        Exit Function
UpdateFieldError:
        Return -1
    End Function

    ''' <summary>
    ''' Creates the top-level entity and returns its new ID, or -1 when any step throws, for example
    ''' on a column the schema lacks; the ID taken from GetNextID is used up even then. The other
    ''' Add_ methods follow this shape: fresh ID, field values, link to parent, Rows.Add, return ID.
    ''' </summary>
    Public Function Add_Package(ByVal Name As String, ByVal Created As Date, ByVal Modified As Date, _
                                ByVal Author As String, ByVal Company As String, ByVal Description As String, _
                                ByVal Password As String, ByVal HardwareID As Long, ByVal Locked As Boolean, _
                                ByVal PkgReadOnly As Boolean, ByVal Project As String) As Long

        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddPackageError
        ' Add a row to the table supplied.
        dt = m_DataSet.Tables(TableSchema(TABLENAME.PACKAGE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.PACKAGE)
        row.Item("Name") = Name
        row.Item("Created") = Created
        row.Item("Modified") = Modified
        row.Item("Author") = Author
        row.Item("Company") = Company
        row.Item("Description") = Description
        row.Item("Password") = Password
        row.Item("HardwareID") = HardwareID
        row.Item("Locked") = Locked
        row.Item("ReadOnly") = PkgReadOnly
        ' Version is not a parameter: each new package is stamped with XML_VERSION.
        row.Item("Version") = XML_VERSION
        row.Item("Project") = Project
        ' The row joins the table only here, so an error in an earlier assignment leaves nothing
        ' behind in the table.
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddPackageError:
        Return -1
    End Function

    ''' <summary>
    ''' Created and Version are left as they were, and Modified is stamped with the current time
    ''' rather than taken from the caller.
    ''' </summary>
    Public Function Update_Package(ByVal ID As Long, ByVal Name As String, _
                                ByVal Author As String, ByVal Company As String, ByVal Description As String, _
                                ByVal Password As String, ByVal HardwareID As Long, ByVal Locked As Boolean, _
                                ByVal PkgReadOnly As Boolean, ByVal Project As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdatePackageError
        ' update a row in the package table
        dt = m_DataSet.Tables(TableSchema(TABLENAME.PACKAGE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        ' Now reads the local clock at the moment of the update.
        rows(0).Item("Modified") = Now
        rows(0).Item("Author") = Author
        rows(0).Item("Company") = Company
        rows(0).Item("Description") = Description
        rows(0).Item("Password") = Password
        rows(0).Item("HardwareID") = HardwareID
        rows(0).Item("Locked") = Locked
        rows(0).Item("ReadOnly") = PkgReadOnly
        rows(0).Item("Project") = Project
        rows(0).EndEdit()
        Exit Function
UpdatePackageError:
        Return -1
    End Function

    ''' <summary>
    ''' IsA717 is the only field of its own; the bus is tied to its package through the relation set
    ''' by SetParentRow.
    ''' </summary>
    Public Function Add_ARINC429(ByVal PackageID As Long, Optional ByVal IsA717 As Boolean = False) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddARINC429Error
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.ARINC429).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.ARINC429)
        row.Item("IsA717") = IsA717
        row.SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddARINC429Error:
        Return -1
    End Function

    ''' <summary>
    ''' Only re-parents the bus; IsA717 is not touched here and can be changed through
    ''' UpdateSingleField.
    ''' </summary>
    Public Function Update_ARINC429(ByVal ID As Long, ByVal PackageID As Long) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow

        On Error GoTo UpdateARINC429Error
        dt = m_DataSet.Tables(TableSchema(TABLENAME.ARINC429).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        rows(0).EndEdit()

        Exit Function
UpdateARINC429Error:
        Return -1
    End Function

    ''' <summary>
    ''' -1 for TransmissionDefID or RTemDefID means no reference and is stored as DBNull; both are
    ''' plain columns, not links set through SetParentRow.
    ''' </summary>
    Public Function Add_MILSTD1553(ByVal PackageID As Long, ByVal BusController As Boolean, ByVal RTEmulator As Boolean, _
                                   ByVal BusMonitor As Boolean, ByVal Amplitude As Decimal, ByVal TransmissionDefID As Long, ByVal RTemDefID As Long, _
                                   ByVal ChannelNo As Integer) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo Add1553Error
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.MILSTD1553).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.MILSTD1553)
        row.Item("BusController") = BusController
        row.Item("RTEmulator") = RTEmulator
        row.Item("BusMonitor") = BusMonitor
        row.Item("Amplitude") = Amplitude
        If TransmissionDefID = -1 Then
            row.Item("TransmissionDefID") = DBNull.Value
        Else
            row.Item("TransmissionDefID") = TransmissionDefID
        End If
        If RTemDefID = -1 Then
            row.Item("RTemDefID") = DBNull.Value
        Else
            row.Item("RTemDefID") = RTemDefID
        End If
        row.Item("ChannelNo") = ChannelNo
        row.SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
Add1553Error:
        Return -1
    End Function

    ''' <summary>
    ''' Uses the same -1 convention as Add_MILSTD1553 and re-parents to PackageID; ChannelNo is not
    ''' updated here.
    ''' </summary>
    Public Function Update_MILSTD1553(ByVal ID As Long, ByVal PackageID As Long, ByVal BusController As Boolean, ByVal RTEmulator As Boolean, _
                               ByVal BusMonitor As Boolean, ByVal Amplitude As Decimal, ByVal TransmissionDefID As Long, ByVal RTemDefID As Long) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow

        On Error GoTo Add1553Error
        ' update a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.MILSTD1553).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("BusController") = BusController
        rows(0).Item("RTEmulator") = RTEmulator
        rows(0).Item("BusMonitor") = BusMonitor
        rows(0).Item("Amplitude") = Amplitude
        If TransmissionDefID = -1 Then
            rows(0).Item("TransmissionDefID") = DBNull.Value
        Else
            rows(0).Item("TransmissionDefID") = TransmissionDefID
        End If
        If RTemDefID = -1 Then
            rows(0).Item("RTemDefID") = DBNull.Value
        Else
            rows(0).Item("RTemDefID") = RTemDefID
        End If

        rows(0).SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        rows(0).EndEdit()
        Exit Function
Add1553Error:
        Return -1
    End Function


    ' adds a new channel to the dataset, and returns its ID (when unable to add, returns -1)
    Public Function Add_Channel(ByVal ARINC429ID As Long, ByVal Name As String, ByVal Flow As String, _
                                ByVal FlowSpeed As String, ByVal TransSpeed As Decimal, ByVal Amplitude As Decimal, _
                                ByVal Comment As String, ByVal ChannelType As String, ByVal TransmissionDefID As Long, _
                                ByVal ChannelNo As Integer, ByVal Extended As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddChannelError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.CHANNEL).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.CHANNEL)
        row.Item("Name") = Name
        row.Item("Flow") = Flow
        row.Item("FlowSpeed") = FlowSpeed
        row.Item("TransSpeed") = TransSpeed
        row.Item("Amplitude") = Amplitude
        row.Item("Comment") = Comment
        row.Item("ChannelType") = ChannelType
        ' -1 stores DBNull instead of a reference to a transmission definition.
        If TransmissionDefID = -1 Then
            row.Item("TransmissionDefID") = DBNull.Value
        Else
            row.Item("TransmissionDefID") = TransmissionDefID
        End If
        row.Item("ChannelNo") = ChannelNo
        row.Item("Extended") = Extended
        ' A channel's parent is an ARINC429 bus row, found by its ID.
        row.SetParentRow(GetRow(TABLENAME.ARINC429, ARINC429ID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddChannelError:
        Return -1
    End Function

    ''' <summary>
    ''' There is no error handler here, so an unknown ID or an unconvertible value raises to the
    ''' caller instead of returning -1; on success the result is 0. ChannelNo is not changed.
    ''' </summary>
    Public Function Update_Channel(ByVal ID As Long, ByVal ARINC429ID As Long, ByVal Name As String, ByVal Flow As String, _
                                    ByVal FlowSpeed As String, ByVal TransSpeed As Decimal, ByVal Amplitude As Decimal, _
                                    ByVal Comment As String, ByVal ChannelType As String, ByVal TransmissionDefID As Long, ByVal Extended As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow

        dt = m_DataSet.Tables(TableSchema(TABLENAME.CHANNEL).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Flow") = Flow
        rows(0).Item("FlowSpeed") = FlowSpeed
        rows(0).Item("TransSpeed") = TransSpeed
        rows(0).Item("Amplitude") = Amplitude
        rows(0).Item("Comment") = Comment
        rows(0).Item("ChannelType") = ChannelType
        If TransmissionDefID = -1 Then
            rows(0).Item("TransmissionDefID") = DBNull.Value
        Else
            rows(0).Item("TransmissionDefID") = TransmissionDefID
        End If
        rows(0).Item("Extended") = Extended
        rows(0).SetParentRow(GetRow(TABLENAME.ARINC429, ARINC429ID))
        rows(0).EndEdit()
    End Function

    ''' <summary>
    ''' Name00 to Name11 hold one name per SDI value; GetItemName reads them as "Name" &amp; SDI
    ''' when labelling a LabelDIReceive, and shows Octal in brackets after the label's own name.
    ''' </summary>
    Public Function Add_Label(ByVal ChannelID As Long, ByVal Name As String, ByVal Octal As String, _
                                ByVal EquipID As Long, ByVal SDISpecified As Boolean, ByVal SSM As String, _
                                ByVal Comment As String, ByVal Name00 As String, ByVal Name01 As String, _
                                ByVal Name10 As String, ByVal Name11 As String, _
                                ByVal Logged As Boolean) As Long

        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddLabelError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.LABEL).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.LABEL)
        row.Item("Name") = Name
        row.Item("Octal") = Octal
        row.Item("EquipID") = EquipID
        row.Item("SDISpecified") = SDISpecified
        row.Item("SSM") = SSM
        row.Item("Comment") = Comment
        row.Item("Name00") = Name00
        row.Item("Name01") = Name01
        row.Item("Name10") = Name10
        row.Item("Name11") = Name11
        row.Item("Logged") = Logged
        row.SetParentRow(GetRow(TABLENAME.CHANNEL, ChannelID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddLabelError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites every label field and re-parents to ChannelID within one BeginEdit and EndEdit
    ''' edit.
    ''' </summary>
    Public Function Update_Label(ByVal ID As Long, ByVal ChannelID As Long, ByVal Name As String, ByVal Octal As String, _
                                ByVal EquipID As Long, ByVal SDISpecified As Boolean, _
                                ByVal SSM As String, ByVal Comment As String, ByVal Name00 As String, ByVal Name01 As String, _
                                ByVal Name10 As String, ByVal Name11 As String, ByVal Logged As Boolean) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateLabelError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.LABEL).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Octal") = Octal
        rows(0).Item("EquipID") = EquipID
        rows(0).Item("SDISpecified") = SDISpecified
        rows(0).Item("SSM") = SSM
        rows(0).Item("Comment") = Comment
        rows(0).Item("Name00") = Name00
        rows(0).Item("Name01") = Name01
        rows(0).Item("Name10") = Name10
        rows(0).Item("Name11") = Name11
        rows(0).Item("Logged") = Logged
        rows(0).SetParentRow(GetRow(TABLENAME.CHANNEL, ChannelID))
        rows(0).EndEdit()
        Exit Function
UpdateLabelError:
        Return -1
    End Function

    ''' <summary>
    ''' RTNumber is shown in brackets after the name by GetItemName; the parent is a MILSTD1553 bus
    ''' row.
    ''' </summary>
    Public Function Add_RT(ByVal MILSTD1553ID As Long, ByVal Name As String, ByVal Comment As String, _
                                ByVal RTNumber As Integer) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddRTError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RT).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.RT)
        row.Item("Name") = Name
        row.Item("Comment") = Comment
        row.Item("RTNumber") = RTNumber
        row.SetParentRow(GetRow(TABLENAME.MILSTD1553, MILSTD1553ID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddRTError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites all RT fields and re-parents to the given bus.
    ''' </summary>
    Public Function Update_RT(ByVal ID As Long, ByVal MILSTD1553ID As Long, ByVal Name As String, _
                              ByVal Comment As String, ByVal RTNumber As Integer) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateRTError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RT).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Comment") = Comment
        rows(0).Item("RTNumber") = RTNumber
        rows(0).SetParentRow(GetRow(TABLENAME.MILSTD1553, MILSTD1553ID))
        rows(0).EndEdit()
        Exit Function
UpdateRTError:
        Return -1
    End Function

    ''' <summary>
    ''' Flow is read back by GetParentage into its Flow argument, and SubAddress is shown in
    ''' brackets after the name.
    ''' </summary>
    Public Function Add_Message(ByVal RTID As Long, ByVal Name As String, ByVal Flow As String, _
                                ByVal Comment As String, ByVal SubAddress As Integer, _
                                ByVal Logged As Boolean) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddMessageError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.MESSAGE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.MESSAGE)
        row.Item("Name") = Name
        row.Item("Flow") = Flow
        row.Item("Comment") = Comment
        row.Item("SubAddress") = SubAddress
        row.Item("Logged") = Logged
        row.SetParentRow(GetRow(TABLENAME.RT, RTID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddMessageError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites all message fields and re-parents to RTID.
    ''' </summary>
    Public Function Update_Message(ByVal ID As Long, ByVal RTID As Long, ByVal Name As String, ByVal Flow As String, _
                                ByVal Comment As String, ByVal SubAddress As Integer, _
                                ByVal Logged As Boolean) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateMessageError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.MESSAGE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Flow") = Flow
        rows(0).Item("Comment") = Comment
        rows(0).Item("SubAddress") = SubAddress
        rows(0).Item("Logged") = Logged
        rows(0).SetParentRow(GetRow(TABLENAME.RT, RTID))
        rows(0).EndEdit()
        Exit Function
UpdateMessageError:
        Return -1
    End Function

    ''' <summary>
    ''' Index orders words within a message (GetNextIndex and ReIndex work on it), and DoubleWord
    ''' makes GetItemName show the word as covering Index and Index + 1.
    ''' </summary>
    Public Function Add_Word(ByVal MessageID As Long, ByVal Name As String, ByVal Comment As String, _
                                ByVal Index As Integer, ByVal DoubleWord As Boolean) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddWordError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.WORD).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.WORD)
        row.Item("Name") = Name
        row.Item("Comment") = Comment
        row.Item("Index") = Index
        row.Item("DoubleWord") = DoubleWord
        row.SetParentRow(GetRow(TABLENAME.MESSAGE, MessageID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddWordError:
        Return -1
    End Function

    ''' <summary>
    ''' Unlike most Update_ methods, this one rewrites Index as well.
    ''' </summary>
    Public Function Update_Word(ByVal ID As Long, ByVal MessageID As Long, ByVal Name As String, _
                               ByVal Comment As String, ByVal Index As Integer, ByVal DoubleWord As Boolean) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateWordError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.WORD).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Comment") = Comment
        rows(0).Item("Index") = Index
        rows(0).Item("DoubleWord") = DoubleWord
        rows(0).SetParentRow(GetRow(TABLENAME.MESSAGE, MessageID))
        rows(0).EndEdit()
        Exit Function
UpdateWordError:
        Return -1
    End Function

    ''' <summary>
    ''' Describes a field within a label; values are stored as given, and any consistency between
    ''' MSBPos, MSBWeight and FieldLength is left to the caller.
    ''' </summary>
    Public Function Add_LabelDataItem(ByVal LabelID As Long, ByVal Name As String, ByVal ConvType As String, ByVal ConvForm As String, _
                                  ByVal MSBPos As Long, ByVal MSBWeight As Decimal, ByVal FieldLength As Long, ByVal Sign As Long, _
                                  ByVal Units As String, ByVal Comment As String, ByVal Precision As Integer) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddLabelDataItemError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.LABELDATAITEM).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.LABELDATAITEM)
        row.Item("Name") = Name
        row.Item("ConvType") = ConvType
        row.Item("ConvForm") = ConvForm
        row.Item("MSBPos") = MSBPos
        row.Item("MSBWeight") = MSBWeight
        row.Item("FieldLength") = FieldLength
        row.Item("Sign") = Sign              ' i.e sign, magnitude etc    
        row.Item("Units") = Units
        row.Item("Comment") = Comment
        row.Item("Precision") = Precision
        row.SetParentRow(GetRow(TABLENAME.LABEL, LabelID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddLabelDataItemError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites every field and re-parents to LabelID.
    ''' </summary>
    Public Function Update_LabelDataItem(ByVal ID As Long, ByVal LabelID As Long, ByVal Name As String, ByVal ConvType As String, ByVal ConvForm As String, _
                                  ByVal MSBPos As Long, ByVal MSBWeight As Decimal, ByVal FieldLength As Long, ByVal Sign As Long, _
                                  ByVal Units As String, ByVal Comment As String, ByVal Precision As Integer) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateLabelDataItemError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.LABELDATAITEM).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("ConvType") = ConvType
        rows(0).Item("ConvForm") = ConvForm
        rows(0).Item("MSBPos") = MSBPos
        rows(0).Item("MSBWeight") = MSBWeight
        rows(0).Item("FieldLength") = FieldLength
        rows(0).Item("Sign") = Sign              ' i.e sign, magnitude etc    
        rows(0).Item("Units") = Units
        rows(0).Item("Comment") = Comment
        rows(0).Item("Precision") = Precision
        rows(0).SetParentRow(GetRow(TABLENAME.LABEL, LabelID))
        rows(0).EndEdit()
        Exit Function
UpdateLabelDataItemError:
        Return -1
    End Function

    ''' <summary>
    ''' Takes the same fields as Add_LabelDataItem, but the parent is a Word row rather than a
    ''' Label.
    ''' </summary>
    Public Function Add_WordDataItem(ByVal WordID As Long, ByVal Name As String, ByVal ConvType As String, ByVal ConvForm As String, _
                                  ByVal MSBPos As Long, ByVal MSBWeight As Decimal, ByVal FieldLength As Long, ByVal Sign As Long, _
                                  ByVal Units As String, ByVal Comment As String, ByVal Precision As Integer) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddWordDataItemError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.WORDDATAITEM).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.WORDDATAITEM)
        row.Item("Name") = Name
        row.Item("ConvType") = ConvType
        row.Item("ConvForm") = ConvForm
        row.Item("MSBPos") = MSBPos
        row.Item("MSBWeight") = MSBWeight
        row.Item("FieldLength") = FieldLength
        row.Item("Sign") = Sign              ' i.e sign, magnitude etc    
        row.Item("Units") = Units
        row.Item("Comment") = Comment
        row.Item("Precision") = Precision
        row.SetParentRow(GetRow(TABLENAME.WORD, WordID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddWordDataItemError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites every field and re-parents to WordID.
    ''' </summary>
    Public Function Update_WordDataItem(ByVal ID As Long, ByVal WordID As Long, ByVal Name As String, ByVal ConvType As String, ByVal ConvForm As String, _
                                  ByVal MSBPos As Long, ByVal MSBWeight As Decimal, ByVal FieldLength As Long, ByVal Sign As Long, _
                                  ByVal Units As String, ByVal Comment As String, ByVal Precision As Integer) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateWordDataItemError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.WORDDATAITEM).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("ConvType") = ConvType
        rows(0).Item("ConvForm") = ConvForm
        rows(0).Item("MSBPos") = MSBPos
        rows(0).Item("MSBWeight") = MSBWeight
        rows(0).Item("FieldLength") = FieldLength
        rows(0).Item("Sign") = Sign              ' i.e sign, magnitude etc    
        rows(0).Item("Units") = Units
        rows(0).Item("Comment") = Comment
        rows(0).Item("Precision") = Precision
        rows(0).SetParentRow(GetRow(TABLENAME.WORD, WordID))
        rows(0).EndEdit()
        Exit Function
UpdateWordDataItemError:
        Return -1
    End Function

    ''' <summary>
    ''' SDI is kept as text; GetItemName uses it to pick the Label's NameXX column, and an empty SDI
    ''' leaves this level out of GetParentage.
    ''' </summary>
    Public Function Add_LabelDIReceive(ByVal LabelDataItemID As Long, ByVal SDI As String, ByVal InitialValue As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddLabelDIReceiveError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.LABELDIRECEIVE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.LABELDIRECEIVE)
        row.Item("SDI") = SDI
        row.Item("InitialValue") = InitialValue
        row.SetParentRow(GetRow(TABLENAME.LABELDATAITEM, LabelDataItemID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddLabelDIReceiveError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites SDI and InitialValue and re-parents to LabelDataItemID.
    ''' </summary>
    Public Function Update_LabelDIReceive(ByVal ID As Long, ByVal LabelDataItemID As Long, ByVal SDI As String, ByVal InitialValue As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateLabelDIReceiveError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.LABELDIRECEIVE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("SDI") = SDI
        rows(0).Item("InitialValue") = InitialValue
        rows(0).SetParentRow(GetRow(TABLENAME.LABELDATAITEM, LabelDataItemID))
        rows(0).EndEdit()
        Exit Function
UpdateLabelDIReceiveError:
        Return -1
    End Function

    ''' <summary>
    ''' Carries only an initial value; unlike the label form it has no SDI.
    ''' </summary>
    Public Function Add_WordDIReceive(ByVal WordDataItemID As Long, ByVal InitialValue As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddWordDIReceiveError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.WORDDIRECEIVE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.WORDDIRECEIVE)
        row.Item("InitialValue") = InitialValue
        row.SetParentRow(GetRow(TABLENAME.WORDDATAITEM, WordDataItemID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddWordDIReceiveError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites InitialValue and re-parents to WordDataItemID.
    ''' </summary>
    Public Function Update_WordDIReceive(ByVal ID As Long, ByVal WordDataItemID As Long, ByVal InitialValue As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateWordDIReceiveError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.WORDDIRECEIVE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("InitialValue") = InitialValue
        rows(0).SetParentRow(GetRow(TABLENAME.WORDDATAITEM, WordDataItemID))
        rows(0).EndEdit()
        Exit Function
UpdateWordDIReceiveError:
        Return -1
    End Function

    ''' <summary>
    ''' A display definition hangs directly off the package.
    ''' </summary>
    Public Function Add_DisplayDef(ByVal PackageID As Long, ByVal Name As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddDisplayDefError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.DISPLAYDEF).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.DISPLAYDEF)
        row.Item("Name") = Name
        row.SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddDisplayDefError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites Name and re-parents to PackageID.
    ''' </summary>
    Public Function Update_DisplayDef(ByVal ID As Long, ByVal PackageID As Long, ByVal Name As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateDisplayDefError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.DISPLAYDEF).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        rows(0).EndEdit()
        Exit Function
UpdateDisplayDefError:
        Return -1
    End Function

    ''' <summary>
    ''' Index is set only here: Update_PageGroup leaves it alone, so positions change through
    ''' UpdateParentID, ReIndex or UpdateSingleField.
    ''' </summary>
    Public Function Add_PageGroup(ByVal DisplayDefID As Long, ByVal Name As String, ByVal Index As Integer, _
                                ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddPageGroupError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.PAGEGROUP).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.PAGEGROUP)
        row.Item("Name") = Name
        row.Item("Index") = Index
        row.Item("Comment") = Comment
        row.SetParentRow(GetRow(TABLENAME.DISPLAYDEF, DisplayDefID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddPageGroupError:
        Return -1
    End Function

    ''' <summary>
    ''' Index is not a parameter, so the group keeps its position.
    ''' </summary>
    Public Function Update_PageGroup(ByVal ID As Long, ByVal DisplayDefID As Long, ByVal Name As String, _
                               ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdatePageGroupError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.PAGEGROUP).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Comment") = Comment
        rows(0).SetParentRow(GetRow(TABLENAME.DISPLAYDEF, DisplayDefID))
        rows(0).EndEdit()
        Exit Function
UpdatePageGroupError:
        Return -1
    End Function

    ''' <summary>
    ''' The caption colour and font parameters are stored in the PICaptionColour and PICaptionFont
    ''' columns.
    ''' </summary>
    Public Function Add_Page(ByVal PageGroupID As Long, ByVal Name As String, ByVal Index As Integer, _
                                ByVal Colour As String, ByVal PageItemCaptionColour As String, ByVal PageItemCaptionFont As String, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddPageError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.PAGE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.PAGE)
        row.Item("Name") = Name
        row.Item("Index") = Index
        row.Item("Colour") = Colour
        row.Item("PICaptionColour") = PageItemCaptionColour
        row.Item("PICaptionFont") = PageItemCaptionFont
        row.Item("Comment") = Comment
        row.SetParentRow(GetRow(TABLENAME.PAGEGROUP, PageGroupID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddPageError:
        Return -1
    End Function

    ''' <summary>
    ''' Index is not changed here, so the page keeps its position in its group.
    ''' </summary>
    Public Function Update_Page(ByVal ID As Long, ByVal PageGroupID As Long, ByVal Name As String, _
                                ByVal Colour As String, ByVal PageItemCaptionColour As String, ByVal PageItemCaptionFont As String, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdatePageError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.PAGE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Colour") = Colour
        rows(0).Item("PICaptionColour") = PageItemCaptionColour
        rows(0).Item("PICaptionFont") = PageItemCaptionFont
        rows(0).Item("Comment") = Comment
        rows(0).SetParentRow(GetRow(TABLENAME.PAGEGROUP, PageGroupID))
        rows(0).EndEdit()
        Exit Function
UpdatePageError:
        Return -1
    End Function

    ''' <summary>
    ''' A page item links to at most one data source: a LabelDIReceive for ARINC 429 or a
    ''' WordDIReceive for MIL-STD 1553, chosen by BusType.
    ''' </summary>
    Public Function Add_PageItem(ByVal PageID As Long, ByVal BusType As BUSTYPE, _
                                ByVal DIReceiveID As Long, ByVal Name As String, ByVal Label As String, ByVal ControlType As String, ByVal Font As String, _
                                ByVal Position As String, ByVal Colour As String, ByVal Enabled As Boolean, ByVal Visible As Boolean, ByVal Locked As Boolean, _
                                ByVal Action As String, ByVal Comment As String, ByVal Index As Integer, ByVal Border As Boolean, ByVal HeaderVisible As Boolean, ByVal FooterVisible As Boolean, ByVal FooterCaption As String, ByVal CustomAttributes As String, ByVal HeaderFooterBackColour As String, ByVal HotKey As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddPageItemError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.PAGEITEM).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.PAGEITEM)
        row.Item("Name") = Name
        row.Item("Label") = Label
        row.Item("ControlType") = ControlType
        row.Item("Font") = Font
        row.Item("Position") = Position
        row.Item("Colour") = Colour
        row.Item("Enabled") = Enabled
        row.Item("Visible") = Visible
        row.Item("Locked") = Locked
        row.Item("Action") = Action
        row.Item("Comment") = Comment
        row.Item("Index") = Index               ' value in the group
        row.Item("Border") = Border             ' border on/off
        row.Item("HeaderVisible") = HeaderVisible
        row.Item("FooterVisible") = FooterVisible
        row.Item("FooterCaption") = FooterCaption
        row.Item("CustomAttributes") = CustomAttributes
        row.Item("HeaderFooterBackColour") = HeaderFooterBackColour
        row.Item("HotKey") = HotKey

        ' a page item may or may not have a DIReceive object.
        ' -1 => hasn't got one, else id of existing DataItem object.
        If DIReceiveID <> -1 Then
            ' ARINC429 fills LabelDIReceiveID, MILSTD1553 fills WordDIReceiveID, and NONE clears
            ' both, so at most one of the two is set. A BusType outside these cases leaves both
            ' columns as NewRow created them.
            Select Case BusType
                Case BUSTYPE.ARINC429
                    row.Item("LabelDIReceiveID") = DIReceiveID
                    row.Item("WordDIReceiveID") = DBNull.Value
                Case BUSTYPE.MILSTD1553
                    row.Item("WordDIReceiveID") = DIReceiveID
                    row.Item("LabelDIReceiveID") = DBNull.Value
                Case BUSTYPE.NONE
                    row.Item("WordDIReceiveID") = DBNull.Value
                    row.Item("LabelDIReceiveID") = DBNull.Value
            End Select
        Else
            row.Item("LabelDIReceiveID") = DBNull.Value
            row.Item("WordDIReceiveID") = DBNull.Value
        End If
        row.SetParentRow(GetRow(TABLENAME.PAGE, PageID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddPageItemError:
        Return -1
    End Function

    ''' <summary>
    ''' Index is not a parameter here, so the item keeps its position; a BusType outside the three
    ''' cases leaves both link columns unchanged.
    ''' </summary>
    Public Function Update_PageItem(ByVal ID As Long, ByVal BusType As BUSTYPE, _
                                ByVal DIReceiveID As Long, ByVal PageID As Long, ByVal Name As String, ByVal Label As String, ByVal ControlType As String, ByVal Font As String, _
                                ByVal Position As String, ByVal Colour As String, ByVal Enabled As Boolean, ByVal Visible As Boolean, ByVal Locked As Boolean, _
                                ByVal Action As String, ByVal comment As String, ByVal Border As Boolean, ByVal HeaderVisible As Boolean, ByVal FooterVisible As Boolean, ByVal FooterCaption As String, ByVal CustomAttributes As String, ByVal HeaderFooterBackColour As String, ByVal HotKey As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdatePageItemError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.PAGEITEM).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Label") = Label
        rows(0).Item("ControlType") = ControlType
        rows(0).Item("Font") = Font
        rows(0).Item("Position") = Position
        rows(0).Item("Colour") = Colour
        rows(0).Item("Enabled") = Enabled
        rows(0).Item("Visible") = Visible
        rows(0).Item("Locked") = Locked
        rows(0).Item("Action") = Action
        rows(0).Item("Comment") = comment
        rows(0).Item("Border") = Border
        rows(0).Item("HeaderVisible") = HeaderVisible
        rows(0).Item("FooterVisible") = FooterVisible
        rows(0).Item("FooterCaption") = FooterCaption
        rows(0).Item("CustomAttributes") = CustomAttributes
        rows(0).Item("HeaderFooterBackColour") = HeaderFooterBackColour
        rows(0).Item("HotKey") = HotKey
        ' -1 clears both links whatever BusType says.
        If DIReceiveID <> -1 Then
            Select Case BusType
                Case BUSTYPE.ARINC429
                    rows(0).Item("LabelDIReceiveID") = DIReceiveID
                    rows(0).Item("WordDIReceiveID") = DBNull.Value
                Case BUSTYPE.MILSTD1553
                    rows(0).Item("WordDIReceiveID") = DIReceiveID
                    rows(0).Item("LabelDIReceiveID") = DBNull.Value
                Case BUSTYPE.NONE
                    rows(0).Item("LabelDIReceiveID") = DBNull.Value
                    rows(0).Item("WordDIReceiveID") = DBNull.Value
            End Select
        Else
            rows(0).Item("LabelDIReceiveID") = DBNull.Value
            rows(0).Item("WordDIReceiveID") = DBNull.Value
        End If

        rows(0).SetParentRow(GetRow(TABLENAME.PAGE, PageID))
        rows(0).EndEdit()
        Exit Function
UpdatePageItemError:
        Return -1
    End Function

    ''' <summary>
    ''' A transmission definition hangs directly off the package and is the parent of both timing
    ''' sets and RTemRT rows.
    ''' </summary>
    Public Function Add_TransmissionDef(ByVal PackageID As Long, ByVal Name As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddTransDefError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TRANSMISSIONDEF).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.TRANSMISSIONDEF)
        row.Item("Name") = Name
        row.SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddTransDefError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites Name and re-parents to PackageID.
    ''' </summary>
    Public Function Update_TransmissionDef(ByVal ID As Long, ByVal PackageID As Long, ByVal Name As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateTransDefError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TRANSMISSIONDEF).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("Name") = Name
        rows(0).SetParentRow(GetRow(TABLENAME.PACKAGE, PackageID))
        rows(0).EndEdit()
        Exit Function
UpdateTransDefError:
        Return -1
    End Function

    ''' <summary>
    ''' Rows go to the table named "Set" (TIMINGSET), under a transmission definition.
    ''' </summary>
    Public Function Add_Set(ByVal TransmissionDefID As Long, ByVal Name As String, ByVal Period As Decimal, _
                                  ByVal Active As Boolean, ByVal Index As Integer, ByVal Comment As String, ByVal InterwordGap As Long, ByVal Parity As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddSetError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TIMINGSET).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.TIMINGSET)
        row.Item("Name") = Name
        row.Item("Period") = Period           ' cycle in ms
        row.Item("Active") = Active
        row.Item("Index") = Index
        row.Item("Comment") = Comment
        row.Item("InterwordGap") = InterwordGap
        row.Item("Parity") = Parity
        row.SetParentRow(GetRow(TABLENAME.TRANSMISSIONDEF, TransmissionDefID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddSetError:
        Return -1
    End Function

    ''' <summary>
    ''' Index is not changed here, so the set keeps its position.
    ''' </summary>
    Public Function Update_Set(ByVal ID As Long, ByVal TransmissionDefID As Long, ByVal Name As String, ByVal Period As Decimal, _
                                  ByVal Active As Boolean, ByVal Comment As String, ByVal InterwordGap As Long, ByVal Parity As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateSetError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TIMINGSET).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()

        rows(0).Item("Name") = Name
        rows(0).Item("Period") = Period           ' cycle in ms
        rows(0).Item("Active") = Active
        rows(0).Item("Comment") = Comment
        rows(0).Item("InterwordGap") = InterwordGap
        rows(0).Item("Parity") = Parity
        rows(0).SetParentRow(GetRow(TABLENAME.TRANSMISSIONDEF, TransmissionDefID))
        rows(0).EndEdit()
        Exit Function
UpdateSetError:
        Return -1
    End Function

    ''' <summary>
    ''' A minor cycle sits under a timing set, and Index orders it among that set's cycles.
    ''' </summary>
    Public Function Add_MinorCycle(ByVal SetID As Long, ByVal Name As String, ByVal Index As Integer) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddMinorCycleError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.MINORCYCLE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.MINORCYCLE)
        row.Item("Name") = Name
        row.Item("Index") = Index
        row.SetParentRow(GetRow(TABLENAME.TIMINGSET, SetID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddMinorCycleError:
        Return -1
    End Function

    Public Function Update_MinorCycle(ByVal ID As Long, ByVal SetID As Long, ByVal Name As String) As Long
        ' the only attribute that can change => name, ordering is sorted out elsewhere
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateMinorCycleError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.MINORCYCLE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("Name") = Name
        rows(0).SetParentRow(GetRow(TABLENAME.TIMINGSET, SetID))
        rows(0).EndEdit()
        Exit Function
UpdateMinorCycleError:
        Return -1
    End Function

    ''' <summary>
    ''' LabelID, MsgSourceID and MsgDestinationID each accept -1 for no reference, stored as DBNull;
    ''' the method accepts any combination of the three.
    ''' </summary>
    Public Function Add_TransmitItem(ByVal MinorCycleID As Long, ByVal Name As String, ByVal SDI As String, ByVal SSM As String, _
                                    ByVal LabelID As Long, ByVal MsgSourceID As Long, ByVal MsgDestinationID As Long, _
                                    ByVal WordCount As Integer, ByVal Bus As String, ByVal Index As Integer, ByVal Comment As String, ByVal Parity As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddTransmitItemError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TRANSMITITEM).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.TRANSMITITEM)
        row.Item("Name") = Name
        row.Item("Index") = Index
        row.Item("Comment") = Comment
        row.Item("SDI") = SDI
        row.Item("SSM") = SSM
        If LabelID <> -1 Then
            row.Item("LabelID") = LabelID
        Else
            row.Item("LabelID") = DBNull.Value
        End If
        If MsgSourceID <> -1 Then
            row.Item("MsgSourceID") = MsgSourceID
        Else
            row.Item("MsgSourceID") = DBNull.Value
        End If
        If MsgDestinationID <> -1 Then
            row.Item("MsgDestinationID") = MsgDestinationID
        Else
            row.Item("MsgDestinationID") = DBNull.Value
        End If
        row.Item("WordCount") = WordCount
        row.Item("Bus") = Bus
        row.Item("Parity") = Parity
        row.SetParentRow(GetRow(TABLENAME.MINORCYCLE, MinorCycleID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddTransmitItemError:
        Return -1
    End Function

    ''' <summary>
    ''' Re-parents before setting the other fields, all inside one edit; Index is not changed.
    ''' </summary>
    Public Function Update_TransmitItem(ByVal ID As Long, ByVal MinorCycleID As Long, ByVal Name As String, ByVal Comment As String, _
                            ByVal SDI As String, ByVal SSM As String, ByVal LabelID As Long, ByVal MsgSourceID As Long, _
                            ByVal MsgDestinationID As Long, ByVal WordCount As Integer, ByVal Bus As String, ByVal Parity As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateTransmitItemError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TRANSMITITEM).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("Name") = Name
        rows(0).Item("Comment") = Comment
        rows(0).SetParentRow(GetRow(TABLENAME.MINORCYCLE, MinorCycleID))
        rows(0).Item("SDI") = SDI
        rows(0).Item("SSM") = SSM
        If LabelID <> -1 Then
            rows(0).Item("LabelID") = LabelID
        Else
            rows(0).Item("LabelID") = DBNull.Value
        End If
        If MsgSourceID <> -1 Then
            rows(0).Item("MsgSourceID") = MsgSourceID
        Else
            rows(0).Item("MsgSourceID") = DBNull.Value
        End If
        If MsgDestinationID <> -1 Then
            rows(0).Item("MsgDestinationID") = MsgDestinationID
        Else
            rows(0).Item("MsgDestinationID") = DBNull.Value
        End If
        rows(0).Item("WordCount") = WordCount
        rows(0).Item("Bus") = Bus
        rows(0).Item("Parity") = Parity
        rows(0).EndEdit()
        Exit Function
UpdateTransmitItemError:
        Return -1
    End Function

    ''' <summary>
    ''' DIReceiveID is stored as given, with no -1 check. BusType picks the column as in
    ''' Add_PageItem, but there is no NONE case, so NONE leaves both columns as NewRow created them.
    ''' </summary>
    Public Function Add_TransmitValue(ByVal BusType As BUSTYPE, ByVal TransmitItemID As Long, _
                                    ByVal Value As String, ByVal DIReceiveID As Long) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddTransmitValueError
        ' Add a row to the table supplied.

        dt = m_DataSet.Tables(TableSchema(TABLENAME.TRANSMITVALUE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.TRANSMITVALUE)
        row.Item("Value") = Value
        Select Case BusType
            Case BUSTYPE.ARINC429
                row.Item("LabelDIReceiveID") = DIReceiveID
                row.Item("WordDIReceiveID") = DBNull.Value
            Case BUSTYPE.MILSTD1553
                row.Item("WordDIReceiveID") = DIReceiveID
                row.Item("LabelDIReceiveID") = DBNull.Value
        End Select
        row.SetParentRow(GetRow(TABLENAME.TRANSMITITEM, TransmitItemID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddTransmitValueError:
        Return -1
    End Function

    ''' <summary>
    ''' Same column choice as Add_TransmitValue; a BusType outside the two cases leaves both link
    ''' columns as they were.
    ''' </summary>
    Public Function Update_TransmitValue(ByVal ID As Long, ByVal BusType As BUSTYPE, ByVal TransmitItemID As Long, _
                                    ByVal Value As String, ByVal DIReceiveID As Long) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateTransmitValueError
        dt = m_DataSet.Tables(TableSchema(TABLENAME.TRANSMITVALUE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("Value") = Value
        rows(0).SetParentRow(GetRow(TABLENAME.TRANSMITITEM, TransmitItemID))
        Select Case BusType
            Case BUSTYPE.ARINC429
                rows(0).Item("LabelDIReceiveID") = DIReceiveID
                rows(0).Item("WordDIReceiveID") = DBNull.Value
            Case BUSTYPE.MILSTD1553
                rows(0).Item("WordDIReceiveID") = DIReceiveID
                rows(0).Item("LabelDIReceiveID") = DBNull.Value
        End Select
        rows(0).EndEdit()
        Exit Function
UpdateTransmitValueError:
        Return -1
    End Function

    ' Return a new rtemRT object - assumes defaults for just about everything.
    Public Function Add_RTemRT(ByVal TransmissionDefID As Long, ByVal RTID As Long, ByVal BusEmulation As Integer, ByVal Status As Short, _
                            ByVal Name As String, ByVal WrapAroundSA As Integer, ByVal WillAcceptDBC As Boolean, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddRTemRTError
        ' Add a row to the table supplied.
        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMRT).TableName)

        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.RTEMRT)
        ' RTID is a plain column referring to an RT row; this row's parent is the TransmissionDef
        ' passed first.
        row.Item("RTID") = RTID
        row.Item("BusEmulation") = BusEmulation
        row.Item("Status") = Status            ' list of constants in Zenrilin Glob::RTEMRTSTATUS
        row.Item("Name") = Name
        row.Item("WrapAroundSA") = WrapAroundSA       ' current settings if > 31
        row.Item("WillAcceptDBC") = WillAcceptDBC
        row.Item("Comment") = Comment
        row.SetParentRow(GetRow(TABLENAME.TRANSMISSIONDEF, TransmissionDefID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddRTemRTError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites every field, including RTID, and re-parents to TransmissionDefID.
    ''' </summary>
    Public Function Update_RTemRT(ByVal ID As Long, ByVal TransmissionDefID As Long, ByVal RTID As Long, ByVal BusEmulation As Integer, ByVal Status As Short, _
                            ByVal Name As String, ByVal WrapAroundSA As Integer, ByVal WillAcceptDBC As Boolean, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateRTemRTError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMRT).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("RTID") = RTID
        rows(0).Item("BusEmulation") = BusEmulation
        rows(0).Item("Status") = Status            ' list of constants in Zenrilin Glob::RTEMRTSTATUS
        rows(0).Item("Name") = Name
        rows(0).Item("WrapAroundSA") = WrapAroundSA       ' current settings if > 31
        rows(0).Item("WillAcceptDBC") = WillAcceptDBC
        rows(0).Item("Comment") = Comment
        rows(0).SetParentRow(GetRow(TABLENAME.TRANSMISSIONDEF, TransmissionDefID))
        rows(0).EndEdit()
        Exit Function
UpdateRTemRTError:
        Return -1
    End Function

    ''' <summary>
    ''' An RT emulation set sits under an RTemRT row, and Index orders it among that row's sets.
    ''' </summary>
    Public Function Add_RTemSet(ByVal RTemRTID As Long, ByVal Name As String, ByVal Active As Boolean, _
                                ByVal Index As Integer, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddRTemSetError
        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMSET).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.RTEMSET)
        row.Item("Name") = Name
        row.Item("Active") = Active
        row.Item("Index") = Index
        row.Item("Comment") = Comment
        row.SetParentRow(GetRow(TABLENAME.RTEMRT, RTemRTID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddRTemSetError:
        Return -1
    End Function

    ''' <summary>
    ''' Index is not changed here, so the set keeps its position.
    ''' </summary>
    Public Function Update_RTemSet(ByVal ID As Long, ByVal RTemRTID As Long, ByVal Name As String, _
                                   ByVal Active As Boolean, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateRTemSetError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMSET).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("Name") = Name
        rows(0).Item("Active") = Active
        rows(0).Item("Comment") = Comment
        rows(0).SetParentRow(GetRow(TABLENAME.RTEMRT, RTemRTID))
        rows(0).EndEdit()
        Exit Function
UpdateRTemSetError:
        Return -1
    End Function

    ''' <summary>
    ''' MsgID is a plain column; the row's parent is the RTemSet.
    ''' </summary>
    Public Function Add_RTemTransmitItem(ByVal RTemSetID As Long, ByVal MsgID As Long, _
                                   ByVal WordCount As Integer, ByVal Name As String, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddRTemTransmitItemError


        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMTRANSMITITEM).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.RTEMTRANSMITITEM)
        row.Item("MsgID") = MsgID ' eg. BA
        row.Item("WordCount") = WordCount
        row.Item("Name") = Name
        row.Item("Comment") = Comment
        row.SetParentRow(GetRow(TABLENAME.RTEMSET, RTemSetID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddRTemTransmitItemError:
        Return -1
    End Function

    ''' <summary>
    ''' Rewrites every field and re-parents to RTemSetID.
    ''' </summary>
    Public Function Update_RTemTransmitItem(ByVal ID As Long, ByVal RTemSetID As Long, ByVal MsgID As Long, _
                                   ByVal WordCount As Integer, ByVal Name As String, ByVal Comment As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateRTemTransmitItemError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMTRANSMITITEM).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("MsgID") = MsgID ' eg. BA
        rows(0).Item("WordCount") = WordCount
        rows(0).Item("Name") = Name
        rows(0).Item("Comment") = Comment
        rows(0).SetParentRow(GetRow(TABLENAME.RTEMSET, RTemSetID))
        rows(0).EndEdit()
        Exit Function
UpdateRTemTransmitItemError:
        Return -1
    End Function

    ''' <summary>
    ''' WordDIReceiveID is stored as given, with no -1 check, and the parent is the
    ''' RTemTransmitItem.
    ''' </summary>
    Public Function Add_RTemTransmitValue(ByVal RTemTransmitItemID As Long, ByVal Parity As String, _
                                   ByVal WordDIReceiveID As Long, ByVal Value As String) As Long
        Dim dt As New DataTable
        Dim row As DataRow
        On Error GoTo AddRTemTransmitValueError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMTRANSMITVALUE).TableName)
        row = dt.NewRow()
        row.Item("ID") = GetNextID(TABLENAME.RTEMTRANSMITVALUE)
        row.Item("WordDIReceiveID") = WordDIReceiveID
        row.Item("Parity") = Parity
        row.Item("Value") = Value
        row.SetParentRow(GetRow(TABLENAME.RTEMTRANSMITITEM, RTemTransmitItemID))
        dt.Rows.Add(row)
        Return CType(row.Item("ID"), Long)
AddRTemTransmitValueError:
        Return -1
    End Function

    ''' <summary>
    ''' There is no parent argument, so the value stays under its current RTemTransmitItem.
    ''' </summary>
    Public Function Update_RTemTransmitValue(ByVal ID As Long, ByVal Parity As String, _
                                   ByVal WordDIReceiveID As Long, ByVal Value As String) As Long
        Dim dt As New DataTable
        Dim rows() As DataRow
        On Error GoTo UpdateRTemTransmitValueError

        dt = m_DataSet.Tables(TableSchema(TABLENAME.RTEMTRANSMITVALUE).TableName)
        rows = dt.Select("ID = " & ID)
        rows(0).BeginEdit()
        rows(0).Item("WordDIReceiveID") = WordDIReceiveID
        rows(0).Item("Parity") = Parity
        rows(0).Item("Value") = Value
        rows(0).EndEdit()
        Exit Function
UpdateRTemTransmitValueError:
        Return -1
    End Function

End Class
