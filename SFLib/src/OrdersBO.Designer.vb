Option Explicit On
Option Strict On


Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Security
Imports MicroFour.StrataFrame.UI.Windows.Forms

Partial  Public Class OrdersBO
    Inherits MicroFour.StrataFrame.Business.BusinessLayer
    
    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        Dim customerRelationship As New MicroFour.StrataFrame.Business.BusinessParentRelationship()
        
        '
        'customerRelationship
        '
        
        'Customer Field
		customerRelationship.ForeignKeyField = New String() {"or_cust_pk"}

		customerRelationship.ParentBusinessObjectType = "SFLib.CustomersBO"
		customerRelationship.ParentPrimaryKeyField = New String() {"cust_pk"}
		
		Me.ParentRelationship = customerRelationship
		

    End Sub
    
    <System.ComponentModel.Browsable(false)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
             Return MyBase.RequiredFields
        End Get
        Set (ByVal value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
             MyBase.RequiredFields = value
        End Set
    End Property          
    
    <System.ComponentModel.Browsable(false)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
             Return MyBase.ParentRelationship
        End Get
        Set (ByVal value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
             MyBase.ParentRelationship = value
        End Set
    End Property          
    '---------------------------------------------------------------------
    '
    ' Table, db info, and field definitions
    '
    '---------------------------------------------------------------------
     Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[or_pk],[or_cust_pk],[or_ponumber],[or_Created],[or_Version]"
        End Get
    End Property
	
	Public Overrides ReadOnly Property Database() As String 
        Get
            Return "StrataFrameSample"
        End Get
    End Property

    Private Shared _PrimaryKeyFields As String() = New String() {"or_pk"}

    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "Orders"
        End Get
    End Property

    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        Return New System.Data.DataColumn() { _
            New System.Data.DataColumn("or_pk", GetType(Integer)), _
            New System.Data.DataColumn("or_cust_pk", GetType(Integer)), _
            New System.Data.DataColumn("or_ponumber", GetType(String)), _
            New System.Data.DataColumn("or_Created", GetType(DateTime)), _
            New System.Data.DataColumn("or_Version", GetType(Integer))}
    End Function

    Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)
    Private Shared _FieldDbTypes As Dictionary(Of String, System.Data.DbType)
    Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As Dictionary(Of String, Integer)
    Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)
    Private Shared _FieldPermissionKeys As Dictionary(Of String, String)
    
    Shared Sub New()
        _PropertyDescriptors.Add("or_pk", New Field_or_pk_Descriptor())
        _PropertyDescriptors.Add("or_cust_pk", New Field_or_cust_pk_Descriptor())           
        _PropertyDescriptors.Add("or_ponumber", New Field_or_ponumber_Descriptor())
        _PropertyDescriptors.Add("or_Created", New Field_or_Created_Descriptor())
        _PropertyDescriptors.Add("or_Version", New Field_or_Version_Descriptor())

             
          
        _AllFieldsList = New List(Of String)(5)
        _AllFieldsList.Add("or_pk")
		_AllFieldsList.Add("or_cust_pk")
		_AllFieldsList.Add("or_ponumber")
		_AllFieldsList.Add("or_Created")
		_AllFieldsList.Add("or_Version")

          
        _FieldDbTypes = New Dictionary(Of String, System.Data.DbType)(5)
        _FieldDbTypes.Add("or_pk", DbType.Int32)
		_FieldDbTypes.Add("or_cust_pk", DbType.Int32)
		_FieldDbTypes.Add("or_ponumber", DbType.String)
		_FieldDbTypes.Add("or_Created", DbType.DateTime)
		_FieldDbTypes.Add("or_Version", DbType.Int32)

        
         
        _FieldEnums = New BusinessLayerFieldEnumDictionary(6)
        _FieldEnums.Add("or_pk", OrdersBOFieldNames.or_pk)
		_FieldEnums.Add("or_cust_pk", OrdersBOFieldNames.or_cust_pk)
		_FieldEnums.Add("or_ponumber", OrdersBOFieldNames.or_ponumber)
		_FieldEnums.Add("or_Created", OrdersBOFieldNames.or_Created)
		_FieldEnums.Add("or_Version", OrdersBOFieldNames.or_Version)

        _FieldEnums.Add("CUSTOM_FIELD", OrdersBOFieldNames.CUSTOM_FIELD)
       
        _FieldLengths = New Dictionary(Of String, Integer)(5)
        _FieldLengths.Add("or_pk", 0)
		_FieldLengths.Add("or_cust_pk", 0)
		_FieldLengths.Add("or_ponumber", 25)
		_FieldLengths.Add("or_Created", 0)
		_FieldLengths.Add("or_Version", 0)

        _FieldNativeDbTypes = New Dictionary(Of String, Integer)(5)
        _FieldNativeDbTypes.Add("or_pk", 8)
		_FieldNativeDbTypes.Add("or_cust_pk", 8)
		_FieldNativeDbTypes.Add("or_ponumber", 12)
		_FieldNativeDbTypes.Add("or_Created", 4)
		_FieldNativeDbTypes.Add("or_Version", 8)

        _FieldPermissionKeys = New Dictionary(Of String, String)(5)  
    End Sub 

    
    
    '---------------------------------------------------------------------
    '
    ' Broken rule messaging functions
    '
    '---------------------------------------------------------------------

    Protected Overloads Sub AddBrokenRule(ByVal Field As OrdersBOFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub
    
    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub
    
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As OrdersBOFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub
    
    Public Overrides ReadOnly Property AllFieldsList() as System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get    
    End Property

    Public Overrides ReadOnly Property FieldDbTypes() As Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property
    
    Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Get 
            Return _FieldEnums
        End Get
    End Property

    Public Overrides ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property

    Public Overrides ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property

    Public Overrides ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property
    
    '---------------------------------------------------------------------
    '
    ' Field properties
    '
    '---------------------------------------------------------------------
    <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), Description("or_pk")> _
    Public Property or_pk() As Integer
        Get
            Return CInt(CurrentRow.Item("or_pk"))
        End Get
        Set (ByVal Value As Integer)
            CurrentRow.Item("or_pk") = Value            
        End Set
    End Property
          
    <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), Description("or_cust_pk")> _
    Public Property or_cust_pk() As Integer
        Get
            Return CInt(CurrentRow.Item("or_cust_pk"))
        End Get
        Set (ByVal Value As Integer)
            CurrentRow.Item("or_cust_pk") = Value            
        End Set
    End Property
          
    <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), Description("or_ponumber")> _
    Public Property or_ponumber() As String
        Get
            Return CStr(CurrentRow.Item("or_ponumber"))
        End Get
        Set (ByVal Value As String)
            CurrentRow.Item("or_ponumber") = Value            
        End Set
    End Property
          
    <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), Description("or_Created")> _
    Public Property or_Created() As DateTime
        Get
            Return CDate(CurrentRow.Item("or_Created"))
        End Get
        Set (ByVal Value As DateTime)
            CurrentRow.Item("or_Created") = Value            
        End Set
    End Property
          
    <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), Description("or_Version")> _
    Public Property or_Version() As Integer
        Get
            Return CInt(CurrentRow.Item("or_Version"))
        End Get
        Set (ByVal Value As Integer)
            CurrentRow.Item("or_Version") = Value
        End Set
    End Property
          
    '---------------------------------------------------------------------
    '
    ' Permission key and field security handling code
    '
    '---------------------------------------------------------------------
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(OrdersBOFieldNames)
    End Function

    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
        Return New CheckFieldSecurityEventArgs(Of OrdersBOFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function

    Public Event CheckFieldSecurity As CheckFieldSecurityEventHandler
    
    Protected Overrides Sub OnCheckFieldSecurity(ByVal e as MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
        RaiseEvent CheckFieldSecurity(Me, DirectCast(e, CheckFieldSecurityEventArgs(Of OrdersBOFieldNames)))
    End Sub
    
    '---------------------------------------------------------------------
    '
    ' Shared Descriptor Fields
    '
    '---------------------------------------------------------------------
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False

    Private Shared _ComponentType As System.Type = GetType(SFLib.OrdersBO)
    
    Private Class Field_or_pk_Descriptor
        Inherits FieldPropertyDescriptor
        Private _PropertyType As Type = GetType(Integer)
        Public Sub New()
            MyBase.New("or_pk")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, OrdersBO).or_pk
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, OrdersBO).or_pk = CInt(Value)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get 
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get 
                Return SFLib.OrdersBO._ComponentType
            End Get
        End Property
    End Class

    
    Private Class Field_or_cust_pk_Descriptor
        Inherits FieldPropertyDescriptor
        Private _PropertyType As Type = GetType(Integer)
        Public Sub New()
            MyBase.New("or_cust_pk")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, OrdersBO).or_cust_pk
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, OrdersBO).or_cust_pk = CInt(Value)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get 
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get 
                Return SFLib.OrdersBO._ComponentType
            End Get
        End Property
    End Class

         
    Private Class Field_or_ponumber_Descriptor
        Inherits FieldPropertyDescriptor
        Private _PropertyType As Type = GetType(String)
        Public Sub New()
            MyBase.New("or_ponumber")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, OrdersBO).or_ponumber
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, OrdersBO).or_ponumber = CStr(Value)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get 
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get 
                Return SFLib.OrdersBO._ComponentType
            End Get
        End Property
    End Class

         
    Private Class Field_or_Created_Descriptor
        Inherits FieldPropertyDescriptor
        Private _PropertyType As Type = GetType(DateTime)
        Public Sub New()
            MyBase.New("or_Created")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, OrdersBO).or_Created
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, OrdersBO).or_Created = CDate(Value)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get 
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get 
                Return SFLib.OrdersBO._ComponentType
            End Get
        End Property
    End Class

         
    Private Class Field_or_Version_Descriptor
        Inherits FieldPropertyDescriptor
        Private _PropertyType As Type = GetType(Integer)
        Public Sub New()
            MyBase.New("or_Version")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, OrdersBO).or_Version
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, OrdersBO).or_Version = CInt(Value)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get 
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get 
                Return SFLib.OrdersBO._ComponentType
            End Get
        End Property
    End Class

    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            AreCustomDescriptorsEvaluated = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
        End Get
    End Property
    
    
    Private Shared _PropertyDescriptors As New PropertyDescriptorDictionary(10)                         

    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property        

    Public Delegate Sub CheckFieldSecurityEventHandler(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgs(Of OrdersBOFieldNames))

    Public Enum OrdersBOFieldNames As Integer
        or_pk = 0
        or_cust_pk = 1
        or_ponumber = 2
        or_Created = 3
        or_Version = 4
        CUSTOM_FIELD = 5
    End Enum
    
End Class
