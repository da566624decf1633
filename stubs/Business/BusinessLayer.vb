' Stand-in for the framework's business object base class, written from its callers (CustomersBO,
' OrdersBO, Form1 and the UI stand-ins): a table of rows with a current row, filled from and saved
' to its database through Data.SqliteDataSource, with rules, field security and data binding.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Runtime.Serialization

Namespace Business

    Public MustInherit Class BusinessLayer
        Inherits Component
        Implements ICustomTypeDescriptor

        Private _Table As DataTable
        Private _View As DataView
        Private _Index As Integer = -1
        Private _RuleRow As DataRow
        Private _NextTemporaryKey As Integer = -1
        Private _EditingState As BusinessEditingState
        Private _ParentBusinessObject As BusinessLayer
        Private _ParentContainer As ContainerControl
        Private ReadOnly _Children As New List(Of BusinessLayer)

        Public Event Navigated(ByVal e As NavigatedEventArgs)
        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        Public Event SetDefaultValues()
        Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgsBase)
        Public Event EditingStateChanged As EventHandler

        Public Sub New()
            SetTable(NewTable())
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Me.New()
        End Sub

#Region "What each business object describes"
        Protected MustOverride ReadOnly Property AllFieldNames() As String
        Public MustOverride ReadOnly Property Database() As String
        Public MustOverride ReadOnly Property PrimaryKeyFields() As String()
        Public MustOverride ReadOnly Property TableName() As String
        Public MustOverride ReadOnly Property TableSchema() As String
        Protected MustOverride Function CreateTableSchema() As DataColumn()
        Public MustOverride ReadOnly Property AllFieldsList() As List(Of String)
        Public MustOverride ReadOnly Property FieldDbTypes() As Dictionary(Of String, DbType)
        Public MustOverride ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Public MustOverride ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
        Public MustOverride Function GetFieldEnumType() As Type
        Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As [Enum], ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As Security.PermissionInfo) As CheckFieldSecurityEventArgsBase
        Protected MustOverride ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Protected MustOverride ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary

        Public Overridable Property RequiredFields() As New RequiredFieldsCollection()
        Public Overridable Property ParentRelationship() As IBusinessParentRelationship
#End Region

#Region "Form settings"
        Public Property IncludeInFormAdd() As Boolean
        Public Property IncludeInFormEdit() As Boolean
        Public Property IncludeInFormUndo() As Boolean
        Public Property IncludeInFormDelete() As Boolean
        Public Property IncludeInFormNavigate() As Boolean
        Public Property SynchronizingObject() As ISynchronizeInvoke
        Public Property ChildAutoFilterOption() As AutoChildFilterOptions

        ''' <summary>
        ''' The form that holds this business object; a StandardForm acts on it.
        ''' </summary>
        Public Property ParentContainer() As ContainerControl
            Get
                Return _ParentContainer
            End Get
            Set(ByVal value As ContainerControl)
                _ParentContainer = value
                If TypeOf value Is UI.Windows.Forms.StandardForm Then CType(value, UI.Windows.Forms.StandardForm).BusinessObjects.Add(Me)
            End Set
        End Property

        ''' <summary>
        ''' The parent whose current key a new row takes through ParentRelationship.
        ''' </summary>
        Public Property ParentBusinessObject() As BusinessLayer
            Get
                Return _ParentBusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                _ParentBusinessObject = value
                value._Children.Add(Me)
            End Set
        End Property
#End Region

#Region "Rows"
        ''' <summary>
        ''' The row that the field properties read and write: the one navigated to, or the one whose
        ''' rules are being checked.
        ''' </summary>
        Public ReadOnly Property CurrentRow() As DataRow
            Get
                If _RuleRow IsNot Nothing Then Return _RuleRow
                Return If(_Index < 0 OrElse _Index >= Count, Nothing, _View(_Index).Row)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _View.Count
            End Get
        End Property

        Public ReadOnly Property EditingState() As BusinessEditingState
            Get
                Return _EditingState
            End Get
        End Property

        Public ReadOnly Property BrokenRules() As New List(Of BrokenRule)

        Private Function NewTable() As DataTable
            Dim ret As New DataTable(TableName)
            ret.Columns.AddRange(CreateTableSchema())
            Return ret
        End Function

        Private Sub SetTable(ByVal table As DataTable)
            _Table = table
            _View = New DataView(table) With {.RowFilter = ParentFilter()}
            _Index = -1
            SetState(BusinessEditingState.Idle)
            NavigateTo(0)
        End Sub

        Private Sub SetState(ByVal state As BusinessEditingState)
            _EditingState = state
            RaiseEvent EditingStateChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' With the parent's ChildAutoFilterOption SingleParent, the child shows only the rows whose
        ''' foreign key holds the parent's current key.
        ''' </summary>
        Private Function ParentFilter() As String
            If _ParentBusinessObject Is Nothing OrElse _ParentBusinessObject.ChildAutoFilterOption <> AutoChildFilterOptions.SingleParent Then Return ""
            If _ParentBusinessObject.CurrentRow Is Nothing Then Return "false"
            Dim parts As New List(Of String)
            For i As Integer = 0 To ParentRelationship.ForeignKeyField.Length - 1
                Dim key As String = Convert.ToString(_ParentBusinessObject.CurrentRow(ParentRelationship.ParentPrimaryKeyField(i)), CultureInfo.InvariantCulture)
                parts.Add(String.Format("[{0}] = '{1}'", ParentRelationship.ForeignKeyField(i), key.Replace("'", "''")))
            Next
            Return String.Join(" AND ", parts)
        End Function

        Private Sub Refilter()
            _View.RowFilter = ParentFilter()
            NavigateTo(0)
        End Sub

        Private Sub NavigateTo(ByVal index As Integer)
            _Index = Math.Min(index, Count - 1)
            For Each child As BusinessLayer In _Children
                child.Refilter()
            Next
            RaiseEvent Navigated(New NavigatedEventArgs())
        End Sub

        Private Function IndexOf(ByVal row As DataRow) As Integer
            For i As Integer = 0 To Count - 1
                If _View(i).Row Is row Then Return i
            Next
            Return -1
        End Function

        Private Shared Function DefaultValue(ByVal type As Type) As Object
            Return If(type Is GetType(String), "", Activator.CreateInstance(type))
        End Function
#End Region

#Region "Navigation"
        Public Sub MoveFirst()
            NavigateTo(0)
        End Sub

        Public Sub MovePrevious()
            If _Index > 0 Then NavigateTo(_Index - 1)
        End Sub

        Public Sub MoveNext()
            If _Index < Count - 1 Then NavigateTo(_Index + 1)
        End Sub

        Public Sub MoveLast()
            NavigateTo(Count - 1)
        End Sub
#End Region

#Region "Fill"
        ''' <summary>
        ''' Replaces the rows with those the command selects from Database; the first becomes current.
        ''' </summary>
        Protected Sub FillDataTable(ByVal Command As SqlCommand)
            Dim table As DataTable = NewTable()
            Data.SqliteDataSource.Fill(Database, Command, table)
            table.AcceptChanges()
            SetTable(table)
        End Sub

        ''' <summary>
        ''' Loads the rows whose ParentRelationship foreign keys hold the given parent keys.
        ''' </summary>
        Public Sub FillByParentPrimaryKey(ByVal ParamArray ParentPrimaryKeys() As Object)
            Using cmd As New SqlCommand
                Dim parts As New List(Of String)
                For i As Integer = 0 To ParentPrimaryKeys.Length - 1
                    parts.Add(String.Format("[{0}] = @p{1}", ParentRelationship.ForeignKeyField(i), i))
                    cmd.Parameters.AddWithValue("@p" & i, ParentPrimaryKeys(i))
                Next
                cmd.CommandText = String.Format("SELECT {0} FROM [{1}] WHERE {2}", AllFieldNames, TableName, String.Join(" AND ", parts))
                FillDataTable(cmd)
            End Using
        End Sub
#End Region

#Region "Add, Edit, Undo, Delete"
        ''' <summary>
        ''' Adds a row whose fields hold their type's default, its key a temporary one until saved and
        ''' a child's foreign key the parent's current key; SetDefaultValues runs with it current.
        ''' </summary>
        Public Sub Add()
            Dim row As DataRow = _Table.NewRow()
            For Each col As DataColumn In _Table.Columns
                row(col) = DefaultValue(col.DataType)
            Next
            For Each key As String In PrimaryKeyFields
                row(key) = _NextTemporaryKey
                _NextTemporaryKey -= 1
            Next
            If _ParentBusinessObject IsNot Nothing AndAlso _ParentBusinessObject.CurrentRow IsNot Nothing Then
                For i As Integer = 0 To ParentRelationship.ForeignKeyField.Length - 1
                    row(ParentRelationship.ForeignKeyField(i)) = _ParentBusinessObject.CurrentRow(ParentRelationship.ParentPrimaryKeyField(i))
                Next
            End If
            _Table.Rows.Add(row)
            _Index = IndexOf(row)
            SetState(BusinessEditingState.Adding)
            RaiseEvent SetDefaultValues()
            NavigateTo(_Index)
        End Sub

        Public Sub Edit()
            SetState(BusinessEditingState.Editing)
        End Sub

        ''' <summary>
        ''' Drops every change since the last fill or save.
        ''' </summary>
        Public Sub Undo()
            _Table.RejectChanges()
            SetState(BusinessEditingState.Idle)
            NavigateTo(Math.Max(_Index, 0))
        End Sub

        ''' <summary>
        ''' Deletes the current row and saves, so that the deletion reaches the database.
        ''' </summary>
        Public Sub DeleteCurrentRow()
            If CurrentRow Is Nothing Then Return
            CurrentRow.Delete()
            Save()
            NavigateTo(_Index)
        End Sub
#End Region

#Region "Rules"
        Protected Sub AddBrokenRule(ByVal Field As [Enum], ByVal ErrorMessage As String)
            BrokenRules.Add(New BrokenRule(Field.ToString(), ErrorMessage))
        End Sub

        Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
            BrokenRules.Add(New BrokenRule(FieldName, ErrorMessage))
        End Sub

        ''' <summary>
        ''' There is no message table here, so the message is the key itself.
        ''' </summary>
        Protected Sub AddBrokenRuleByKey(ByVal Field As [Enum], ByVal ErrorMessageKey As String)
            AddBrokenRule(Field, ErrorMessageKey)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
            AddBrokenRule(FieldName, ErrorMessageKey)
        End Sub

        ''' <summary>
        ''' Checks each new or changed row: its required fields must differ from the value Add gives
        ''' them, and CheckRulesOnCurrentRow runs with it current.
        ''' </summary>
        Private Function CheckRules() As Boolean
            BrokenRules.Clear()
            For Each row As DataRow In _Table.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)
                _RuleRow = row
                For Each field As String In RequiredFields
                    If IsDBNull(row(field)) OrElse row(field).Equals(DefaultValue(_Table.Columns(field).DataType)) Then
                        AddBrokenRule(field, field & " is required.")
                    End If
                Next
                RaiseEvent CheckRulesOnCurrentRow(New CheckRulesEventArgs())
            Next
            _RuleRow = Nothing
            Return BrokenRules.Count = 0
        End Function
#End Region

#Region "Save"
        ''' <summary>
        ''' Checks the rules, then writes the new, changed and deleted rows; a new row takes its key
        ''' from the database, and its children's foreign keys follow it. False when a rule is broken.
        ''' </summary>
        Public Function Save() As Boolean
            ' In this stub, Save returns a Boolean: True once the rows are written and False when
            ' a rule is broken. StrataFrame's Save returns a SaveUndoResult value instead, and a
            ' saved call there is compared with SaveUndoResult.Success.
            If Not CheckRules() Then Return False
            Dim inserted As Boolean = False
            For Each row As DataRow In New List(Of DataRow)(_Table.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted))
                Select Case row.RowState
                    Case DataRowState.Added
                        Dim key As String = PrimaryKeyFields(0)
                        Dim oldKey As Object = row(key)
                        row(key) = Convert.ChangeType(Execute(InsertCommand(row)), _Table.Columns(key).DataType)
                        For Each child As BusinessLayer In _Children
                            child.ReplaceForeignKey(key, oldKey, row(key))
                        Next
                        inserted = True
                    Case DataRowState.Modified
                        Execute(UpdateCommand(row))
                    Case DataRowState.Deleted
                        Execute(DeleteCommand(row))
                End Select
            Next
            _Table.AcceptChanges()
            SetState(BusinessEditingState.Idle)
            If inserted Then
                For Each child As BusinessLayer In _Children
                    child.Refilter()
                Next
            End If
            Return True
        End Function

        Private Sub ReplaceForeignKey(ByVal parentKey As String, ByVal oldKey As Object, ByVal newKey As Object)
            Dim field As String = ParentRelationship.ForeignKeyField(Array.IndexOf(ParentRelationship.ParentPrimaryKeyField, parentKey))
            For Each row As DataRow In _Table.Rows
                If row.RowState <> DataRowState.Deleted AndAlso row(field).Equals(oldKey) Then row(field) = newKey
            Next
        End Sub

        Private Function Execute(ByVal cmd As SqlCommand) As Object
            Using cmd
                Return Data.SqliteDataSource.ExecuteScalar(Database, cmd)
            End Using
        End Function

        ''' <summary>
        ''' Adds the row's fields but its key as parameters named after them, and returns their names.
        ''' </summary>
        Private Function AddFieldParameters(ByVal cmd As SqlCommand, ByVal row As DataRow) As List(Of String)
            Dim ret As List(Of String) = AllFieldsList.FindAll(Function(f) Array.IndexOf(PrimaryKeyFields, f) < 0)
            For Each field As String In ret
                AddParameter(cmd, "@" & field, field, row(field))
            Next
            Return ret
        End Function

        Private Sub AddParameter(ByVal cmd As SqlCommand, ByVal name As String, ByVal field As String, ByVal value As Object)
            cmd.Parameters.Add(New SqlParameter(name, value) With {.DbType = FieldDbTypes(field)})
        End Sub

        Private Function InsertCommand(ByVal row As DataRow) As SqlCommand
            Dim ret As New SqlCommand
            Dim fields As List(Of String) = AddFieldParameters(ret, row)
            ret.CommandText = String.Format("INSERT INTO [{0}] ({1}) VALUES ({2}); SELECT SCOPE_IDENTITY()", TableName,
                String.Join(", ", fields.ConvertAll(Function(f) "[" & f & "]")), String.Join(", ", fields.ConvertAll(Function(f) "@" & f)))
            Return ret
        End Function

        Private Function UpdateCommand(ByVal row As DataRow) As SqlCommand
            Dim ret As SqlCommand = KeyCommand(row)
            Dim fields As List(Of String) = AddFieldParameters(ret, row)
            ret.CommandText = String.Format("UPDATE [{0}] SET {1} WHERE {2}", TableName, String.Join(", ", fields.ConvertAll(Function(f) "[" & f & "] = @" & f)), ret.CommandText)
            Return ret
        End Function

        Private Function DeleteCommand(ByVal row As DataRow) As SqlCommand
            Dim ret As SqlCommand = KeyCommand(row)
            ret.CommandText = String.Format("DELETE FROM [{0}] WHERE {1}", TableName, ret.CommandText)
            Return ret
        End Function

        ''' <summary>
        ''' A command holding the row's saved key as parameters, its text the WHERE condition on them.
        ''' </summary>
        Private Function KeyCommand(ByVal row As DataRow) As SqlCommand
            Dim ret As New SqlCommand
            Dim parts As New List(Of String)
            For Each key As String In PrimaryKeyFields
                AddParameter(ret, "@Original_" & key, key, row(key, DataRowVersion.Original))
                parts.Add("[" & key & "] = @Original_" & key)
            Next
            ret.CommandText = String.Join(" AND ", parts)
            Return ret
        End Function
#End Region

#Region "Field security"
        ''' <summary>
        ''' Checks the permission on a field that FieldPermissionKeys names, raising CheckFieldSecurity
        ''' with the field's enum (CUSTOM_FIELD and the name for a field without one); Nothing for a
        ''' field without a permission key.
        ''' </summary>
        Public Function GetFieldPermission(ByVal FieldName As String) As Security.PermissionInfo
            Dim key As String = Nothing
            If Not FieldPermissionKeys.TryGetValue(FieldName, key) Then Return Nothing
            Dim field As [Enum] = Nothing
            Dim custom As String = ""
            If Not FieldEnums.TryGetValue(FieldName, field) Then
                field = FieldEnums("CUSTOM_FIELD")
                custom = FieldName
            End If
            Dim e As CheckFieldSecurityEventArgsBase = CreateNewFieldSecurityEventArgs(field, custom, key, New Security.PermissionInfo(key))
            OnCheckFieldSecurity(e)
            Return e.Permission
        End Function

        Protected Overridable Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
            RaiseEvent CheckFieldSecurity(Me, e)
        End Sub
#End Region

#Region "Data binding: the fields are described through PropertyDescriptors"
        Private Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return New PropertyDescriptorCollection(New List(Of PropertyDescriptor)(PropertyDescriptors.Values).ToArray())
        End Function

        Private Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return GetProperties()
        End Function

        Private Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
            Return Me
        End Function

        Private Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
            Return TypeDescriptor.GetAttributes(Me, True)
        End Function

        Private Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
            Return TypeDescriptor.GetClassName(Me, True)
        End Function

        Private Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
            Return TypeDescriptor.GetComponentName(Me, True)
        End Function

        Private Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
            Return TypeDescriptor.GetConverter(Me, True)
        End Function

        Private Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
            Return TypeDescriptor.GetDefaultEvent(Me, True)
        End Function

        Private Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
            Return Nothing
        End Function

        Private Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
            Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
        End Function

        Private Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, True)
        End Function

        Private Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, attributes, True)
        End Function
#End Region

    End Class

End Namespace
