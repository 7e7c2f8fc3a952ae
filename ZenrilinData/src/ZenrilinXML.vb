' Defines typed DataSet parts that model a chain of rows: a TransmissionDef parent owns _SetRow
' rows, each _SetRow owns MinorCycle rows, and each MinorCycle row owns TransmitItem rows, which
' also point to Label and Message parents. Each row class reads and writes its values through
' DataColumn references cached by its owning table, so the table must have them bound before any
' accessor runs. A table builds its columns, keys and XML mapping in InitClass, and rebinds the
' cached references by column name in InitVars after Clone. Parent and child navigation goes
' through DataSet relations looked up by name. The table overrides wrap the base DataTable row
' events in typed event arguments.
Imports System.ComponentModel

Partial Public Class ZenrilinXML
    Inherits DataSet

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class _SetRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table whose cached column references every accessor and null helper in this row
        ''' uses to reach its cells.
        ''' </summary>
        Private table_Set As _SetDataTable

        ''' <summary>
        ''' If the cell holds DBNull, CType to Boolean fails with InvalidCastException; the getter
        ''' rethrows it as StrongTypingException with the original as inner exception, so callers
        ''' should test IsActiveNull first.
        ''' </summary>
        Public Property Active() As Boolean
            Get
                Try
                    Return CType(Me(Me.table_Set.ActiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.table_Set.ActiveColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull rule as Active: reading a null Index throws StrongTypingException instead of
        ''' returning 0.
        ''' </summary>
        Public Property Index() As Long
            Get
                Try
                    Return CType(Me(Me.table_Set.IndexColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Long)
                Me(Me.table_Set.IndexColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' For a string column CType of DBNull also throws InvalidCastException, so a null Comment
        ''' throws StrongTypingException rather than returning Nothing or an empty string.
        ''' </summary>
        Public Property Comment() As String
            Get
                Try
                    Return CType(Me(Me.table_Set.CommentColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.table_Set.CommentColumn) = Value
            End Set
        End Property

        Public Property InterwordGap() As Long
            Get
                Try
                    Return CType(Me(Me.table_Set.InterwordGapColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Long)
                Me(Me.table_Set.InterwordGapColumn) = Value
            End Set
        End Property

        Public Property Parity() As String
            Get
                Try
                    Return CType(Me(Me.table_Set.ParityColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.table_Set.ParityColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Finds the parent through the relation named "TransmissionDef_Set" and returns Nothing
        ''' when no parent row matches; the setter copies the parent's key values into this row's
        ''' columns for that relation.
        ''' </summary>
        Public Property TransmissionDefRow() As TransmissionDefRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("TransmissionDef_Set")), TransmissionDefRow)
            End Get
            Set(ByVal value As TransmissionDefRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("TransmissionDef_Set"))
            End Set
        End Property

        ''' <summary>
        ''' Each IsXNull and SetXNull pair tests or writes DBNull straight on the column without
        ''' going through a typed getter, so this is the way to probe or clear a value without
        ''' risking StrongTypingException.
        ''' </summary>
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.table_Set.NameColumn)
        End Function

        Public Sub SetNameNull()
            Me(Me.table_Set.NameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsPeriodNull() As Boolean
            Return Me.IsNull(Me.table_Set.PeriodColumn)
        End Function

        Public Sub SetPeriodNull()
            Me(Me.table_Set.PeriodColumn) = System.Convert.DBNull
        End Sub

        Public Function IsActiveNull() As Boolean
            Return Me.IsNull(Me.table_Set.ActiveColumn)
        End Function

        Public Sub SetActiveNull()
            Me(Me.table_Set.ActiveColumn) = System.Convert.DBNull
        End Sub

        Public Function IsIndexNull() As Boolean
            Return Me.IsNull(Me.table_Set.IndexColumn)
        End Function

        Public Sub SetIndexNull()
            Me(Me.table_Set.IndexColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCommentNull() As Boolean
            Return Me.IsNull(Me.table_Set.CommentColumn)
        End Function

        Public Sub SetCommentNull()
            Me(Me.table_Set.CommentColumn) = System.Convert.DBNull
        End Sub

        Public Function IsInterwordGapNull() As Boolean
            Return Me.IsNull(Me.table_Set.InterwordGapColumn)
        End Function

        Public Sub SetInterwordGapNull()
            Me(Me.table_Set.InterwordGapColumn) = System.Convert.DBNull
        End Sub

        Public Function IsParityNull() As Boolean
            Return Me.IsNull(Me.table_Set.ParityColumn)
        End Function

        Public Sub SetParityNull()
            Me(Me.table_Set.ParityColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Collects child rows through the relation "Set_MinorCycle" (matched on the child's ID_0
        ''' column, which AddMinorCycleRow fills); when the row has no children the result is an
        ''' empty array, not Nothing.
        ''' </summary>
        Public Function GetMinorCycleRows() As MinorCycleRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Set_MinorCycle")), MinorCycleRow())
        End Function
    End Class

    '''<summary>
    'Row event argument class
    '''</summary>
    <DebuggerStepThrough()> _
    Public Class _SetRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Row and action are captured once in the constructor and exposed read-only, so a handler
        ''' sees the values the table passed when the event was raised.
        ''' </summary>
        Private eventRow As _SetRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As _SetRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As _SetRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <DebuggerStepThrough()> _
    Public Class MinorCycleDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These four events fire only from the OnRow... overrides below, after the base DataTable
        ''' event has run.
        ''' </summary>
        Public Event MinorCycleRowDeleting As MinorCycleRowChangeEventHandler

        Public Event MinorCycleRowChanged As MinorCycleRowChangeEventHandler

        Public Event MinorCycleRowDeleted As MinorCycleRowChangeEventHandler

        Public Event MinorCycleRowChanging As MinorCycleRowChangeEventHandler

        ''' <summary>
        ''' Column references are set by InitClass on a new table and by InitVars after Clone; the
        ''' row accessors read them, so they must not be Nothing when a row is used.
        ''' </summary>
        Private columnID As DataColumn

        Private columnName As DataColumn

        Private columnIndex As DataColumn

        ''' <summary>
        ''' Holds the first column value of the parent _SetRow (see AddMinorCycleRow); rows are
        ''' joined to their parent through it.
        ''' </summary>
        Private columnID_0 As DataColumn

        Friend Sub New()
            MyBase.New("MinorCycle")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies CaseSensitive, Locale and Namespace only when they differ from the source's
        ''' DataSet, so values that match keep following the DataSet; table.DataSet must not be
        ''' Nothing or the comparison throws NullReferenceException. This constructor adds no
        ''' columns, so the column fields stay Nothing until InitVars runs on a table that has them.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted but not yet accepted, so it
        ''' can exceed the number of live rows.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        Friend ReadOnly Property IndexColumn() As DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property

        Friend ReadOnly Property ID_0Column() As DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at that position; an index outside 0 to Count - 1 makes the row collection
        ''' throw.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As MinorCycleRow
            Get
                Return CType(Me.Rows(index), MinorCycleRow)
            End Get
        End Property

        Public Overloads Sub AddMinorCycleRow(ByVal row As MinorCycleRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds the ItemArray in column order ID, Name, Index, ID_0, taking ID_0 from the
        ''' parent's first column; for example ID 5, Name "A", Index 2 and a parent whose column 0
        ''' holds 7 give {5, "A", 2, 7}. A Nothing parent throws NullReferenceException before
        ''' anything is added, and a duplicate ID makes Rows.Add throw ConstraintException from the
        ''' MinorCycle_PK key.
        ''' </summary>
        Public Overloads Function AddMinorCycleRow(ByVal ID As Long, ByVal Name As String, ByVal Index As Long, ByVal parent_SetRowBySet_MinorCycle As _SetRow) As MinorCycleRow
            Dim rowMinorCycleRow As MinorCycleRow = CType(Me.NewRow, MinorCycleRow)
            rowMinorCycleRow.ItemArray = New Object() {ID, Name, Index, parent_SetRowBySet_MinorCycle(0)}
            Me.Rows.Add(rowMinorCycleRow)
            Return rowMinorCycleRow
        End Function

        ''' <summary>
        ''' Rows.Find searches the primary key that InitClass declares on ID and returns Nothing
        ''' when no row matches.
        ''' </summary>
        Public Function FindByID(ByVal ID As Long) As MinorCycleRow
            Return CType(Me.Rows.Find(New Object() {ID}), MinorCycleRow)
        End Function

        ''' <summary>
        ''' Enumerates Rows directly, so loops see MinorCycleRow objects as plain Object values,
        ''' including rows in the Deleted state.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance; InitVars then rebinds the cached
        ''' column fields by name so the clone's rows read the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As MinorCycleDataTable = CType(MyBase.Clone, MinorCycleDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New MinorCycleDataTable
        End Function

        ''' <summary>
        ''' Looks up by name; each name must match InitClass exactly, or the field becomes Nothing
        ''' and the row accessors fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnID = Me.Columns("ID")
            Me.columnName = Me.Columns("Name")
            Me.columnIndex = Me.Columns("Index")
            Me.columnID_0 = Me.Columns("ID_0")
        End Sub

        Private Sub InitClass()
            ' ID maps to an XML attribute, Name and Index to child elements, and ID_0 is Hidden,
            ' so it is not written as an ordinary attribute or element.
            Me.columnID = New DataColumn("ID", GetType(Long), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.columnName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnName)
            Me.columnIndex = New DataColumn("Index", GetType(Long), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIndex)
            Me.columnID_0 = New DataColumn("ID_0", GetType(Long), Nothing, System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            ' The True argument makes ID the table's primary key, which FindByID needs; with
            ' AllowDBNull False, adding a row without an ID fails.
            Me.Constraints.Add(New UniqueConstraint("MinorCycle_PK", New DataColumn() {Me.columnID}, True))
            Me.columnID.AllowDBNull = False
            Me.columnID.Unique = True
            Me.columnID.Namespace = "http://www.vendor.example/zenrilin.xsd"
        End Sub

        Public Function NewMinorCycleRow() As MinorCycleRow
            Return CType(Me.NewRow, MinorCycleRow)
        End Function

        ''' <summary>
        ''' Because of this override NewRow and NewMinorCycleRow create MinorCycleRow instances,
        ''' which makes the casts in Item, NewMinorCycleRow and the event overrides valid;
        ''' GetRowType reports the same type.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MinorCycleRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MinorCycleRow)
        End Function

        ''' <summary>
        ''' The base handler runs first so plain DataTable listeners see the change before typed
        ''' listeners; the typed argument is built only when someone has subscribed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MinorCycleRowChangedEvent) Is Nothing) Then
                RaiseEvent MinorCycleRowChanged(Me, New MinorCycleRowChangeEvent(CType(e.Row, MinorCycleRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' RowChanging fires before the change is applied; an exception thrown by a typed handler
        ''' propagates out of the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MinorCycleRowChangingEvent) Is Nothing) Then
                RaiseEvent MinorCycleRowChanging(Me, New MinorCycleRowChangeEvent(CType(e.Row, MinorCycleRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MinorCycleRowDeletedEvent) Is Nothing) Then
                RaiseEvent MinorCycleRowDeleted(Me, New MinorCycleRowChangeEvent(CType(e.Row, MinorCycleRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MinorCycleRowDeletingEvent) Is Nothing) Then
                RaiseEvent MinorCycleRowDeleting(Me, New MinorCycleRowChangeEvent(CType(e.Row, MinorCycleRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that deletion at once, so no Deleted row remains
        ''' for a later update to see.
        ''' </summary>
        Public Sub RemoveMinorCycleRow(ByVal row As MinorCycleRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <DebuggerStepThrough()> _
    Public Class MinorCycleRow
        Inherits DataRow

        ''' <summary>
        ''' Set in the constructor from the row's table; the typed accessors rely on that table
        ''' being a MinorCycleDataTable.
        ''' </summary>
        Private tableMinorCycle As MinorCycleDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMinorCycle = CType(Me.Table, MinorCycleDataTable)
        End Sub

        ''' <summary>
        ''' Unlike the other getters there is no DBNull wrapper here, so a null ID surfaces as a
        ''' plain InvalidCastException.
        ''' </summary>
        Public Property ID() As Long
            Get
                Return CType(Me(Me.tableMinorCycle.IDColumn), Long)
            End Get
            Set(ByVal Value As Long)
                Me(Me.tableMinorCycle.IDColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Try
                    Return CType(Me(Me.tableMinorCycle.NameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableMinorCycle.NameColumn) = Value
            End Set
        End Property

        Public Property Index() As Long
            Get
                Try
                    Return CType(Me(Me.tableMinorCycle.IndexColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Long)
                Me(Me.tableMinorCycle.IndexColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Navigates the relation "Set_MinorCycle" toward the owning _SetRow; the getter returns
        ''' Nothing when no parent matches this row's key.
        ''' </summary>
        Public Property _SetRow() As _SetRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Set_MinorCycle")), _SetRow)
            End Get
            Set(ByVal value As _SetRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("Set_MinorCycle"))
            End Set
        End Property

        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableMinorCycle.NameColumn)
        End Function

        Public Sub SetNameNull()
            Me(Me.tableMinorCycle.NameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsIndexNull() As Boolean
            Return Me.IsNull(Me.tableMinorCycle.IndexColumn)
        End Function

        Public Sub SetIndexNull()
            Me(Me.tableMinorCycle.IndexColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Children come through the relation "MinorCycle_TransmitItem"; a cycle with no items
        ''' yields an empty array.
        ''' </summary>
        Public Function GetTransmitItemRows() As TransmitItemRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("MinorCycle_TransmitItem")), TransmitItemRow())
        End Function
    End Class

    '''<summary>
    'Row event argument class
    '''</summary>
    <DebuggerStepThrough()> _
    Public Class MinorCycleRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Immutable once built; the Row and Action it holds are the ones the table passed when it
        ''' raised the event.
        ''' </summary>
        Private eventRow As MinorCycleRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MinorCycleRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MinorCycleRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <DebuggerStepThrough()> _
    Partial Public Class TransmitItemDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Of these events, only Changing and Changed are raised by the overrides below.
        ''' </summary>
        Public Event TransmitItemRowDeleting As TransmitItemRowChangeEventHandler

        Public Event TransmitItemRowDeleted As TransmitItemRowChangeEventHandler

        Public Event TransmitItemRowChanging As TransmitItemRowChangeEventHandler

        Public Event TransmitItemRowChanged As TransmitItemRowChangeEventHandler

        ''' <summary>
        ''' LabelID, MsgSourceID and MsgDestinationID hold the first column values of the Label,
        ''' source Message and destination Message parents, as filled by AddTransmitItemRow.
        ''' </summary>
        Private columnLabelID As DataColumn

        Private columnMsgSourceID As DataColumn

        Private columnMsgDestinationID As DataColumn

        Private columnID As DataColumn

        Private columnIndex As DataColumn

        Private columnComment As DataColumn

        Private columnName As DataColumn

        Private columnSDI As DataColumn

        Private columnSSM As DataColumn

        Private columnWordCount As DataColumn

        Private columnBus As DataColumn

        Private columnParity As DataColumn

        ''' <summary>
        ''' Carries the parent MinorCycle row's first column value, the last entry
        ''' AddTransmitItemRow writes.
        ''' </summary>
        Private columnID_0 As DataColumn

        Friend Sub New()
            MyBase.New("TransmitItem")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Same copy rules as the MinorCycle table: only values differing from the DataSet are
        ''' copied, table.DataSet must not be Nothing, and no columns are created here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Includes rows still in the Deleted state until their changes are accepted.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property LabelIDColumn() As DataColumn
            Get
                Return Me.columnLabelID
            End Get
        End Property

        Friend ReadOnly Property MsgSourceIDColumn() As DataColumn
            Get
                Return Me.columnMsgSourceID
            End Get
        End Property

        Friend ReadOnly Property MsgDestinationIDColumn() As DataColumn
            Get
                Return Me.columnMsgDestinationID
            End Get
        End Property

        Friend ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        Friend ReadOnly Property IndexColumn() As DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property

        Friend ReadOnly Property CommentColumn() As DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        Friend ReadOnly Property SDIColumn() As DataColumn
            Get
                Return Me.columnSDI
            End Get
        End Property

        Friend ReadOnly Property SSMColumn() As DataColumn
            Get
                Return Me.columnSSM
            End Get
        End Property

        Friend ReadOnly Property WordCountColumn() As DataColumn
            Get
                Return Me.columnWordCount
            End Get
        End Property

        Friend ReadOnly Property BusColumn() As DataColumn
            Get
                Return Me.columnBus
            End Get
        End Property

        Friend ReadOnly Property ParityColumn() As DataColumn
            Get
                Return Me.columnParity
            End Get
        End Property

        Friend ReadOnly Property ID_0Column() As DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TransmitItemRow
            Get
                Return CType(Me.Rows(index), TransmitItemRow)
            End Get
        End Property

        Public Overloads Sub AddTransmitItemRow(ByVal row As TransmitItemRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The ItemArray follows the InitClass column order: LabelID, MsgSourceID,
        ''' MsgDestinationID, ID, Index, Comment, Name, SDI, SSM, WordCount, Bus, Parity, ID_0. Each
        ''' parent argument contributes its column 0, so a label keyed 3, messages keyed 10 and 11,
        ''' and a cycle keyed 5 give {3, 10, 11, ID, ..., Parity, 5}. Any Nothing parent throws
        ''' NullReferenceException before the add, and a repeated ID breaks the TransmissionItem_PK
        ''' key.
        ''' </summary>
        Public Overloads Function AddTransmitItemRow(ByVal parentLabelRowByLabel_TransmitItem_FK As LabelRow, ByVal parentMessageRowByMsgSource_TransmitItem_FK As MessageRow, ByVal parentMessageRowByMsgDestination_TransmitItem_FK As MessageRow, ByVal ID As Long, ByVal Index As Long, ByVal Comment As String, ByVal Name As String, ByVal SDI As String, ByVal SSM As String, ByVal WordCount As Long, ByVal Bus As String, ByVal Parity As String, ByVal parentMinorCycleRowByMinorCycle_TransmitItem As MinorCycleRow) As TransmitItemRow
            Dim rowTransmitItemRow As TransmitItemRow = CType(Me.NewRow, TransmitItemRow)
            rowTransmitItemRow.ItemArray = New Object() {parentLabelRowByLabel_TransmitItem_FK(0), parentMessageRowByMsgSource_TransmitItem_FK(0), parentMessageRowByMsgDestination_TransmitItem_FK(0), ID, Index, Comment, Name, SDI, SSM, WordCount, Bus, Parity, parentMinorCycleRowByMinorCycle_TransmitItem(0)}
            Me.Rows.Add(rowTransmitItemRow)
            Return rowTransmitItemRow
        End Function

        ''' <summary>
        ''' Uses the primary key on ID declared in InitClass and returns Nothing when the ID is
        ''' absent.
        ''' </summary>
        Public Function FindByID(ByVal ID As Long) As TransmitItemRow
            Return CType(Me.Rows.Find(New Object() {ID}), TransmitItemRow)
        End Function

        ''' <summary>
        ''' Yields the raw Rows entries, including Deleted ones, as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Rebinding the column fields on the clone keeps TransmitItemRow accessors from touching
        ''' the source table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As TransmitItemDataTable = CType(MyBase.Clone, TransmitItemDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New TransmitItemDataTable
        End Function

        ''' <summary>
        ''' Column names here must stay in step with InitClass; a renamed column leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnLabelID = Me.Columns("LabelID")
            Me.columnMsgSourceID = Me.Columns("MsgSourceID")
            Me.columnMsgDestinationID = Me.Columns("MsgDestinationID")
            Me.columnID = Me.Columns("ID")
            Me.columnIndex = Me.Columns("Index")
            Me.columnComment = Me.Columns("Comment")
            Me.columnName = Me.Columns("Name")
            Me.columnSDI = Me.Columns("SDI")
            Me.columnSSM = Me.Columns("SSM")
            Me.columnWordCount = Me.Columns("WordCount")
            Me.columnBus = Me.Columns("Bus")
            Me.columnParity = Me.Columns("Parity")
            Me.columnID_0 = Me.Columns("ID_0")
        End Sub

        Private Sub InitClass()
            ' The three parent-key columns and ID are written as XML attributes, while the
            ' descriptive values follow as elements; the parent-key columns and ID get the schema
            ' namespace set at the end of this method.
            Me.columnLabelID = New DataColumn("LabelID", GetType(Long), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnLabelID)
            Me.columnMsgSourceID = New DataColumn("MsgSourceID", GetType(Long), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnMsgSourceID)
            Me.columnMsgDestinationID = New DataColumn("MsgDestinationID", GetType(Long), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnMsgDestinationID)
            Me.columnID = New DataColumn("ID", GetType(Long), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.columnIndex = New DataColumn("Index", GetType(Long), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIndex)
            Me.columnComment = New DataColumn("Comment", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnComment)
            Me.columnName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnName)
            Me.columnSDI = New DataColumn("SDI", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSDI)
            Me.columnSSM = New DataColumn("SSM", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSSM)
            Me.columnWordCount = New DataColumn("WordCount", GetType(Long), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnWordCount)
            Me.columnBus = New DataColumn("Bus", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnBus)
            Me.columnParity = New DataColumn("Parity", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnParity)
            ' Hidden mapping keeps the cycle key out of the normal XML attributes and elements,
            ' the same way MinorCycle stores its ID_0.
            Me.columnID_0 = New DataColumn("ID_0", GetType(Long), Nothing, System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            ' Declaring ID as primary key enables Rows.Find in FindByID, and AllowDBNull False
            ' below rejects rows added without an ID.
            Me.Constraints.Add(New UniqueConstraint("TransmissionItem_PK", New DataColumn() {Me.columnID}, True))
            Me.columnLabelID.Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.columnMsgSourceID.Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.columnMsgDestinationID.Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.columnID.AllowDBNull = False
            Me.columnID.Unique = True
            Me.columnID.Namespace = "http://www.vendor.example/zenrilin.xsd"
        End Sub

        Public Function NewTransmitItemRow() As TransmitItemRow
            Return CType(Me.NewRow, TransmitItemRow)
        End Function

        ''' <summary>
        ''' Makes NewRow and NewTransmitItemRow return TransmitItemRow objects, which the casts in
        ''' Item and the event overrides depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TransmitItemRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TransmitItemRow)
        End Function

        ''' <summary>
        ''' The base event runs first; the typed TransmitItemRowChanged is raised only when it has a
        ''' subscriber, wrapping the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TransmitItemRowChangedEvent) Is Nothing) Then
                RaiseEvent TransmitItemRowChanged(Me, New TransmitItemRowChangeEvent(CType(e.Row, TransmitItemRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before the change is committed; the typed handler gets the row and its pending
        ''' action, and an exception from it propagates out of the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TransmitItemRowChangingEvent) Is Nothing) Then
                RaiseEvent TransmitItemRowChanging(Me, New TransmitItemRowChangeEvent(CType(e.Row, TransmitItemRow), e.Action))
            End If
        End Sub

    End Class

End Class
