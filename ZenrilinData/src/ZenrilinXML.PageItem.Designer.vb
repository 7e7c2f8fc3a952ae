Option Strict Off
Option Explicit On

Partial Public Class ZenrilinXML
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub ARINC429RowChangeEventHandler(ByVal sender As Object, ByVal e As ARINC429RowChangeEvent)
    
    Public Delegate Sub ChannelRowChangeEventHandler(ByVal sender As Object, ByVal e As ChannelRowChangeEvent)
    
    Public Delegate Sub DisplayDefRowChangeEventHandler(ByVal sender As Object, ByVal e As DisplayDefRowChangeEvent)
    
    Public Delegate Sub LabelDIReceiveRowChangeEventHandler(ByVal sender As Object, ByVal e As LabelDIReceiveRowChangeEvent)
    
    Public Delegate Sub LabelDataItemRowChangeEventHandler(ByVal sender As Object, ByVal e As LabelDataItemRowChangeEvent)
    
    Public Delegate Sub LabelRowChangeEventHandler(ByVal sender As Object, ByVal e As LabelRowChangeEvent)
    
    Public Delegate Sub MILSTD1553RowChangeEventHandler(ByVal sender As Object, ByVal e As MILSTD1553RowChangeEvent)
    
    Public Delegate Sub MessageRowChangeEventHandler(ByVal sender As Object, ByVal e As MessageRowChangeEvent)
    
    Public Delegate Sub MinorCycleRowChangeEventHandler(ByVal sender As Object, ByVal e As MinorCycleRowChangeEvent)
    
    Public Delegate Sub PackageRowChangeEventHandler(ByVal sender As Object, ByVal e As PackageRowChangeEvent)
    
    Public Delegate Sub PageGroupRowChangeEventHandler(ByVal sender As Object, ByVal e As PageGroupRowChangeEvent)
    
    Public Delegate Sub PageItemRowChangeEventHandler(ByVal sender As Object, ByVal e As PageItemRowChangeEvent)
    
    Public Delegate Sub PageRowChangeEventHandler(ByVal sender As Object, ByVal e As PageRowChangeEvent)
    
    Public Delegate Sub RTRowChangeEventHandler(ByVal sender As Object, ByVal e As RTRowChangeEvent)
    
    Public Delegate Sub RTemRTRowChangeEventHandler(ByVal sender As Object, ByVal e As RTemRTRowChangeEvent)
    
    Public Delegate Sub RTemSetRowChangeEventHandler(ByVal sender As Object, ByVal e As RTemSetRowChangeEvent)
    
    Public Delegate Sub RTemTransmitItemRowChangeEventHandler(ByVal sender As Object, ByVal e As RTemTransmitItemRowChangeEvent)
    
    Public Delegate Sub RTemTransmitValueRowChangeEventHandler(ByVal sender As Object, ByVal e As RTemTransmitValueRowChangeEvent)
    
    Public Delegate Sub TransmissionDefRowChangeEventHandler(ByVal sender As Object, ByVal e As TransmissionDefRowChangeEvent)
    
    Public Delegate Sub TransmitItemRowChangeEventHandler(ByVal sender As Object, ByVal e As TransmitItemRowChangeEvent)
    
    Public Delegate Sub TransmitValueRowChangeEventHandler(ByVal sender As Object, ByVal e As TransmitValueRowChangeEvent)
    
    Public Delegate Sub WordDIReceiveRowChangeEventHandler(ByVal sender As Object, ByVal e As WordDIReceiveRowChangeEvent)
    
    Public Delegate Sub WordDataItemRowChangeEventHandler(ByVal sender As Object, ByVal e As WordDataItemRowChangeEvent)
    
    Public Delegate Sub WordRowChangeEventHandler(ByVal sender As Object, ByVal e As WordRowChangeEvent)
    
    Public Delegate Sub _SetRowChangeEventHandler(ByVal sender As Object, ByVal e As _SetRowChangeEvent)
    
    Partial Public Class PageItemDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PageItemRowChangingEvent) Is Nothing) Then
                RaiseEvent PageItemRowChanging(Me, New PageItemRowChangeEvent(CType(e.Row,PageItemRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PageItemRowDeletedEvent) Is Nothing) Then
                RaiseEvent PageItemRowDeleted(Me, New PageItemRowChangeEvent(CType(e.Row,PageItemRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PageItemRowDeletingEvent) Is Nothing) Then
                RaiseEvent PageItemRowDeleting(Me, New PageItemRowChangeEvent(CType(e.Row,PageItemRow), e.Action))
            End If
        End Sub
        
        Public Sub RemovePageItemRow(ByVal row As PageItemRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageItemRow
        Inherits Global.System.Data.DataRow
        
        Private tablePageItem As PageItemDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePageItem = CType(Me.Table,PageItemDataTable)
        End Sub
        
        Public Property LabelDIReceiveID() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.LabelDIReceiveIDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.LabelDIReceiveIDColumn) = value
            End Set
        End Property
        
        Public Property WordDIReceiveID() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.WordDIReceiveIDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.WordDIReceiveIDColumn) = value
            End Set
        End Property
        
        Public Property ID() As Long
            Get
                Return CType(Me(Me.tablePageItem.IDColumn),Long)
            End Get
            Set
                Me(Me.tablePageItem.IDColumn) = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.NameColumn) = value
            End Set
        End Property
        
        Public Property Label() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.LabelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.LabelColumn) = value
            End Set
        End Property
        
        Public Property ControlType() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.ControlTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.ControlTypeColumn) = value
            End Set
        End Property
        
        Public Property Font() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.FontColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.FontColumn) = value
            End Set
        End Property
        
        Public Property Position() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.PositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.PositionColumn) = value
            End Set
        End Property
        
        Public Property Colour() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.ColourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.ColourColumn) = value
            End Set
        End Property
        
        Public Property Enabled() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.EnabledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.EnabledColumn) = value
            End Set
        End Property
        
        Public Property Visible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.VisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.VisibleColumn) = value
            End Set
        End Property
        
        Public Property Action() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.ActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.ActionColumn) = value
            End Set
        End Property
        
        Public Property Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.CommentColumn) = value
            End Set
        End Property
        
        Public Property Index() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.IndexColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.IndexColumn) = value
            End Set
        End Property
        
        Public Property Locked() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.LockedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.LockedColumn) = value
            End Set
        End Property
        
        Public Property Border() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.BorderColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.BorderColumn) = value
            End Set
        End Property
        
        Public Property FooterVisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.FooterVisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.FooterVisibleColumn) = value
            End Set
        End Property
        
        Public Property HeaderVisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.HeaderVisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.HeaderVisibleColumn) = value
            End Set
        End Property
        
        Public Property FooterCaption() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.FooterCaptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.FooterCaptionColumn) = value
            End Set
        End Property
        
        Public Property CustomAttributes() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.CustomAttributesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.CustomAttributesColumn) = value
            End Set
        End Property
        
        Public Property HeaderFooterBackColour() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.HeaderFooterBackColourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.HeaderFooterBackColourColumn) = value
            End Set
        End Property
        
        Public Property HotKey() As String
            Get
                Try 
                    Return CType(Me(Me.tablePageItem.HotKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePageItem.HotKeyColumn) = value
            End Set
        End Property
        
        Public Property PageRow() As PageRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Page_PageItem")),PageRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Page_PageItem"))
            End Set
        End Property
        
        Public Property LabelDIReceiveRow() As LabelDIReceiveRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LabelDIReceive_PageItem_FK")),LabelDIReceiveRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LabelDIReceive_PageItem_FK"))
            End Set
        End Property
        
        Public Property WordDIReceiveRow() As WordDIReceiveRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("WordDIReceive_PageItem_FK")),WordDIReceiveRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("WordDIReceive_PageItem_FK"))
            End Set
        End Property
        
        Public Function IsLabelDIReceiveIDNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.LabelDIReceiveIDColumn)
        End Function
        
        Public Sub SetLabelDIReceiveIDNull()
            Me(Me.tablePageItem.LabelDIReceiveIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsWordDIReceiveIDNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.WordDIReceiveIDColumn)
        End Function
        
        Public Sub SetWordDIReceiveIDNull()
            Me(Me.tablePageItem.WordDIReceiveIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.NameColumn)
        End Function
        
        Public Sub SetNameNull()
            Me(Me.tablePageItem.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsLabelNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.LabelColumn)
        End Function
        
        Public Sub SetLabelNull()
            Me(Me.tablePageItem.LabelColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsControlTypeNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.ControlTypeColumn)
        End Function
        
        Public Sub SetControlTypeNull()
            Me(Me.tablePageItem.ControlTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsFontNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.FontColumn)
        End Function
        
        Public Sub SetFontNull()
            Me(Me.tablePageItem.FontColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.PositionColumn)
        End Function
        
        Public Sub SetPositionNull()
            Me(Me.tablePageItem.PositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsColourNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.ColourColumn)
        End Function
        
        Public Sub SetColourNull()
            Me(Me.tablePageItem.ColourColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsEnabledNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.EnabledColumn)
        End Function
        
        Public Sub SetEnabledNull()
            Me(Me.tablePageItem.EnabledColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsVisibleNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.VisibleColumn)
        End Function
        
        Public Sub SetVisibleNull()
            Me(Me.tablePageItem.VisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsActionNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.ActionColumn)
        End Function
        
        Public Sub SetActionNull()
            Me(Me.tablePageItem.ActionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsCommentNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.CommentColumn)
        End Function
        
        Public Sub SetCommentNull()
            Me(Me.tablePageItem.CommentColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsIndexNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.IndexColumn)
        End Function
        
        Public Sub SetIndexNull()
            Me(Me.tablePageItem.IndexColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsLockedNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.LockedColumn)
        End Function
        
        Public Sub SetLockedNull()
            Me(Me.tablePageItem.LockedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsBorderNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.BorderColumn)
        End Function
        
        Public Sub SetBorderNull()
            Me(Me.tablePageItem.BorderColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsFooterVisibleNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.FooterVisibleColumn)
        End Function
        
        Public Sub SetFooterVisibleNull()
            Me(Me.tablePageItem.FooterVisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsHeaderVisibleNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.HeaderVisibleColumn)
        End Function
        
        Public Sub SetHeaderVisibleNull()
            Me(Me.tablePageItem.HeaderVisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsFooterCaptionNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.FooterCaptionColumn)
        End Function
        
        Public Sub SetFooterCaptionNull()
            Me(Me.tablePageItem.FooterCaptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsCustomAttributesNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.CustomAttributesColumn)
        End Function
        
        Public Sub SetCustomAttributesNull()
            Me(Me.tablePageItem.CustomAttributesColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsHeaderFooterBackColourNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.HeaderFooterBackColourColumn)
        End Function
        
        Public Sub SetHeaderFooterBackColourNull()
            Me(Me.tablePageItem.HeaderFooterBackColourColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsHotKeyNull() As Boolean
            Return Me.IsNull(Me.tablePageItem.HotKeyColumn)
        End Function
        
        Public Sub SetHotKeyNull()
            Me(Me.tablePageItem.HotKeyColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PageItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As PageItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As PageItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
