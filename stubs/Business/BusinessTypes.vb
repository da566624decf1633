' Stand-in for the framework's business types, written from their callers (CustomersBO, OrdersBO,
' Form1): the relationship, collections, event arguments and options that BusinessLayer works with.
Namespace Business

    Public Interface IBusinessParentRelationship
        Property ForeignKeyField() As String()
        Property ParentPrimaryKeyField() As String()
        Property ParentBusinessObjectType() As String
    End Interface

    ''' <summary>
    ''' Ties a child business object to its parent: ForeignKeyField(i) holds ParentPrimaryKeyField(i).
    ''' </summary>
    Public Class BusinessParentRelationship
        Implements IBusinessParentRelationship
        Public Property ForeignKeyField() As String() Implements IBusinessParentRelationship.ForeignKeyField
        Public Property ParentPrimaryKeyField() As String() Implements IBusinessParentRelationship.ParentPrimaryKeyField
        Public Property ParentBusinessObjectType() As String Implements IBusinessParentRelationship.ParentBusinessObjectType
    End Class

    ''' <summary>
    ''' The names of the fields that Save requires to be filled.
    ''' </summary>
    Public Class RequiredFieldsCollection
        Inherits System.Collections.ObjectModel.Collection(Of String)
    End Class

    Public Class BusinessLayerFieldEnumDictionary
        Inherits Dictionary(Of String, [Enum])
        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    Public Class PropertyDescriptorDictionary
        Inherits Dictionary(Of String, PropertyDescriptor)
        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    ''' <summary>
    ''' Describes one field to data binding; the business object's Field_*_Descriptor classes give its
    ''' value and type.
    ''' </summary>
    Public MustInherit Class FieldPropertyDescriptor
        Inherits PropertyDescriptor
        Public Sub New(ByVal FieldName As String)
            MyBase.New(FieldName, Nothing)
        End Sub
        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function
        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub
        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    Public Class BrokenRule
        Public Sub New(ByVal FieldName As String, ByVal Message As String)
            Me.FieldName = FieldName
            Me.Message = Message
        End Sub
        Public ReadOnly Property FieldName() As String
        Public ReadOnly Property Message() As String
        Public Overrides Function ToString() As String
            Return FieldName & ": " & Message
        End Function
    End Class

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

    Public Class NavigatedEventArgs
        Inherits EventArgs
    End Class

    Public MustInherit Class CheckFieldSecurityEventArgsBase
        Inherits EventArgs
        Protected Sub New(ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As Security.PermissionInfo)
            Me.CustomField = CustomField
            Me.PermissionKey = PermissionKey
            Permission = Perm
        End Sub
        Public ReadOnly Property CustomField() As String
        Public ReadOnly Property PermissionKey() As String
        ''' <summary>
        ''' A handler may change the permission that the check returns.
        ''' </summary>
        Public Property Permission() As Security.PermissionInfo
    End Class

    Public Class CheckFieldSecurityEventArgs(Of T)
        Inherits CheckFieldSecurityEventArgsBase
        Public Sub New(ByVal Field As [Enum], ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As Security.PermissionInfo)
            MyBase.New(CustomField, PermissionKey, Perm)
            Me.Field = CType(CObj(Field), T)
        End Sub
        Public ReadOnly Property Field() As T
    End Class

    Public Enum AutoChildFilterOptions
        None
        ''' <summary>Children show only the rows of the parent's current record.</summary>
        SingleParent
    End Enum

    Public Enum IncludeInFormTypeOptions
        IncludeOnTab
    End Enum

    Public Enum BusinessEditingState
        Idle
        Adding
        Editing
    End Enum

End Namespace
