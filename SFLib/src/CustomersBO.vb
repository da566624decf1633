' Exposes each column of a customer row as a typed property that reads and writes the business
' object's current row. It also supplies the type metadata that data binding and field-level
' security need for those columns. The twenty properties, the field-name enum and the twenty
' nested descriptor classes are parallel lists, so a column added in one place must be added to
' the others with the same name and a matching type. Descriptors reach row data only through the
' typed properties, which keeps the conversion rules in one place. Every constructor wires the
' rule and default-value handlers once, after InitializeComponent, and FillTOP100 loads up to 100
' rows from the object's table.
Option Explicit On 
Imports MicroFour.StrataFrame.UI.Windows.Forms

Partial Public Class CustomersBO

#Region "Property Overrides"
    ''' <summary>
    ''' These attributes hide the property from property grids and from designer code serialization,
    ''' so a designer never persists a value for it. The Description attribute carries the column
    ''' name.
    ''' </summary>
    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_pk")> _
    Public Property cust_pk() As Integer
        Get
            ' Reads the column from whichever row the object currently points at and converts it
            ' with VB CType. A DBNull in the column raises InvalidCastException, so the row must
            ' hold a value before this getter runs.
            Return CType(CurrentRow("cust_pk"), Integer)
        End Get
        Set(ByVal Value As Integer)
            ' Writes straight into the current row's column. No check or conversion happens here,
            ' so any limits on the value come from the underlying row.
            CurrentRow("cust_pk") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Company")> _
    Public Property cust_Company() As String
        Get
            ' CType on a text column returns the stored string unchanged. A DBNull value cannot be
            ' converted to String and raises InvalidCastException, so nullable text columns need a
            ' value before they are read.
            Return CType(CurrentRow("cust_Company"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Company") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Prefix")> _
    Public Property cust_Prefix() As String
        Get
            Return CType(CurrentRow("cust_Prefix"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Prefix") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_FirstName")> _
    Public Property cust_FirstName() As String
        Get
            Return CType(CurrentRow("cust_FirstName"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_FirstName") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_MiddleName")> _
    Public Property cust_MiddleName() As String
        Get
            Return CType(CurrentRow("cust_MiddleName"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_MiddleName") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_LastName")> _
    Public Property cust_LastName() As String
        Get
            Return CType(CurrentRow("cust_LastName"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_LastName") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Suffix")> _
    Public Property cust_Suffix() As String
        Get
            Return CType(CurrentRow("cust_Suffix"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Suffix") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Address1")> _
    Public Property cust_Address1() As String
        Get
            Return CType(CurrentRow("cust_Address1"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Address1") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Address2")> _
    Public Property cust_Address2() As String
        Get
            Return CType(CurrentRow("cust_Address2"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Address2") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_City")> _
    Public Property cust_City() As String
        Get
            Return CType(CurrentRow("cust_City"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_City") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_State")> _
    Public Property cust_State() As String
        Get
            Return CType(CurrentRow("cust_State"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_State") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Postal")> _
    Public Property cust_Postal() As String
        Get
            Return CType(CurrentRow("cust_Postal"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Postal") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Country")> _
    Public Property cust_Country() As String
        Get
            Return CType(CurrentRow("cust_Country"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Country") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Email")> _
    Public Property cust_Email() As String
        Get
            Return CType(CurrentRow("cust_Email"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_Email") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_PhoneDay")> _
    Public Property cust_PhoneDay() As String
        Get
            Return CType(CurrentRow("cust_PhoneDay"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_PhoneDay") = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as an Integer code next to cust_PhoneDay. The two properties are read and written
    ''' independently, so changing one never updates the other.
    ''' </summary>
    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_PhoneDayType")> _
    Public Property cust_PhoneDayType() As Integer
        Get
            Return CType(CurrentRow("cust_PhoneDayType"), Integer)
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("cust_PhoneDayType") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_PhoneNight")> _
    Public Property cust_PhoneNight() As String
        Get
            Return CType(CurrentRow("cust_PhoneNight"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("cust_PhoneNight") = Value
        End Set
    End Property

    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_PhoneNightType")> _
    Public Property cust_PhoneNightType() As Integer
        Get
            Return CType(CurrentRow("cust_PhoneNightType"), Integer)
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("cust_PhoneNightType") = Value
        End Set
    End Property

    ''' <summary>
    ''' CType unboxes the stored value, so a DBNull or a non-date value in the row raises
    ''' InvalidCastException on read. An assigned Date is stored exactly as given, with no time-zone
    ''' adjustment.
    ''' </summary>
    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Created")> _
    Public Property cust_Created() As Date
        Get
            Return CType(CurrentRow("cust_Created"), Date)
        End Get
        Set(ByVal Value As Date)
            CurrentRow("cust_Created") = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain Integer accessor with the same DBNull rule as the other Integer columns. Nothing in
    ''' this class changes the value, so any change comes from callers or the base object.
    ''' </summary>
    <BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     System.ComponentModel.Description("cust_Version")> _
    Public Property cust_Version() As Integer
        Get
            Return CType(CurrentRow("cust_Version"), Integer)
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("cust_Version") = Value
        End Set
    End Property
#End Region

#Region "Business Object Field Enum Names"
    ''' <summary>
    ''' Lists the columns in the same order as the property region, numbered from 0. Each member
    ''' name matches a property, a column and a descriptor name, and the enum is the type argument
    ''' of the field security event arguments.
    ''' </summary>
    Public Enum CustomersBOFieldNames
        cust_pk = 0
        cust_Company = 1
        cust_Prefix = 2
        cust_FirstName = 3
        cust_MiddleName = 4
        cust_LastName = 5
        cust_Suffix = 6
        cust_Address1 = 7
        cust_Address2 = 8
        cust_City = 9
        cust_State = 10
        cust_Postal = 11
        cust_Country = 12
        cust_Email = 13
        cust_PhoneDay = 14
        cust_PhoneDayType = 15
        cust_PhoneNight = 16
        cust_PhoneNightType = 17
        cust_Created = 18
        cust_Version = 19
        ''' <summary>
        ''' Has no explicit value, so VB gives it the next number, 20, one past cust_Version.
        ''' Inserting a column member above it shifts that number.
        ''' </summary>
        CUSTOM_FIELD
    End Enum
#End Region

#Region "To Implement in Table Base - Field Enum Methods and Properties"
    ''' <summary>
    ''' Returns the enum declared above, which is the same type used as the generic argument of the
    ''' security event arguments, so both refer to fields through one enum.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(CustomersBOFieldNames)
    End Function

#End Region

#Region "Field Level Security Methods and Properties"
    ''' <summary>
    ''' Factory for the arguments passed to field security checks. Building the generic
    ''' CheckFieldSecurityEventArgs of CustomersBOFieldNames here is what lets OnCheckFieldSecurity
    ''' cast them back without error.
    ''' </summary>
    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As [Enum], ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
        Return New MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomersBOFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function

    ''' <summary>
    ''' Shadows hides the base event of the same name. Code holding a CustomersBO reference
    ''' subscribes to this typed version and receives arguments typed to CustomersBOFieldNames. Code
    ''' that subscribes through a base-class reference attaches to the hidden base event instead.
    ''' </summary>
    Public Shadows Event CheckFieldSecurity(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomersBOFieldNames))

    Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
        ' The cast succeeds only for arguments built by CreateNewFieldSecurityEventArgs above; any
        ' other argument type raises InvalidCastException. With no subscribers, RaiseEvent does
        ' nothing.
        RaiseEvent CheckFieldSecurity(Me, CType(e, MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomersBOFieldNames)))
    End Sub
#End Region

#Region "Shared Property Descriptors"
    ''' <summary>
    ''' Shared by every CustomersBO instance and starts False. It is read only through
    ''' AreCustomDescriptorsEvaluated, which flips it.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    ''' <summary>
    ''' Shared by all instances, so one dictionary serves every CustomersBO. It is exposed only
    ''' through the PropertyDescriptors override.
    ''' </summary>
    Private Shared _PropertyDescriptors As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
    ''' <summary>
    ''' Captured once and returned by every nested descriptor's ComponentType, so all twenty
    ''' descriptors report CustomersBO as their owning type.
    ''' </summary>
    Private Shared _ComponentType As Type = GetType(CustomersBO)

    ''' <summary>
    ''' The getter returns the previous value and then marks the flag True, so across all instances
    ''' only the very first read yields False. For example, instance A reads False, then instance B
    ''' and A again both read True. Even a read made just to inspect the flag consumes that one
    ''' False.
    ''' </summary>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' Captures the old value before overwriting it. Swapping this line with the next would
            ' make even the first read return True.
            Dim ret As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return ret
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared dictionary, so every instance sees the same descriptor set, and a change
    ''' made through one instance is visible to all others.
    ''' </summary>
    Protected Overrides ReadOnly Property PropertyDescriptors() As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

    ''' <summary>
    ''' Binding descriptor for cust_pk. GetValue and SetValue route through the typed property, so
    ''' descriptor access uses the same current-row reads, writes and conversions as direct property
    ''' use. The other nineteen descriptors follow this shape and differ only in name and type.
    ''' </summary>
    Private Class Field_cust_pk_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        ''' <summary>
        ''' Int32 is the same runtime type as VB Integer, so this matches the cust_pk property
        ''' exactly.
        ''' </summary>
        Private _PropertyType As System.Type = GetType(Int32)
        Public Sub New()
            ' The string passed to the base constructor is the column name, the same text as the
            ' enum member and the property.
            MyBase.New("cust_pk")
        End Sub
        ''' <summary>
        ''' The component must be a CustomersBO. Any other object makes CType raise
        ''' InvalidCastException, and Nothing leads to NullReferenceException on the property
        ''' access.
        ''' </summary>
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_pk
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType of Nothing to Int32 gives 0 in VB, so clearing a bound value writes 0 rather
            ' than DBNull. A string such as "12" converts to 12 under VB rules, while non-numeric
            ' text raises InvalidCastException.
            CType(component, CustomersBO).cust_pk = CType(Value, Int32)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        ''' <summary>
        ''' Returns the shared component type rather than a per-instance field, so every descriptor
        ''' instance agrees on its owner.
        ''' </summary>
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Company_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Company")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Company
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' For text columns, CType leaves Nothing as Nothing and turns a number into its text,
            ' so 42 becomes "42".
            CType(component, CustomersBO).cust_Company = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Prefix_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Prefix")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Prefix
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Prefix = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_FirstName_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_FirstName")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_FirstName
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_FirstName = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_MiddleName_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_MiddleName")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_MiddleName
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_MiddleName = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_LastName_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_LastName")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_LastName
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_LastName = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Suffix_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Suffix")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Suffix
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Suffix = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Address1_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Address1")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Address1
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Address1 = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Address2_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Address2")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Address2
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Address2 = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_City_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_City")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_City
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_City = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_State_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_State")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_State
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_State = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Postal_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Postal")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Postal
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Postal = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Country_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Country")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Country
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Country = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Email_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_Email")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Email
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_Email = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_PhoneDay_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_PhoneDay")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_PhoneDay
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_PhoneDay = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_PhoneDayType_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(Int32)
        Public Sub New()
            MyBase.New("cust_PhoneDayType")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_PhoneDayType
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' Uses the same Int32 conversion as cust_pk, so a cleared value from a binder is
            ' stored as code 0.
            CType(component, CustomersBO).cust_PhoneDayType = CType(Value, Int32)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_PhoneNight_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)
        Public Sub New()
            MyBase.New("cust_PhoneNight")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_PhoneNight
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_PhoneNight = CType(Value, String)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_PhoneNightType_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(Int32)
        Public Sub New()
            MyBase.New("cust_PhoneNightType")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_PhoneNightType
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomersBO).cust_PhoneNightType = CType(Value, Int32)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Created_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        ''' <summary>
        ''' DateTime here and Date on the property are the same runtime type, so no conversion
        ''' happens between the descriptor and the property.
        ''' </summary>
        Private _PropertyType As System.Type = GetType(DateTime)
        Public Sub New()
            MyBase.New("cust_Created")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Created
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType to DateTime accepts a boxed Date or a parsable date string. Nothing converts
            ' to DateTime.MinValue instead of clearing the column.
            CType(component, CustomersBO).cust_Created = CType(Value, DateTime)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cust_Version_Descriptor : Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(Int32)
        Public Sub New()
            MyBase.New("cust_Version")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomersBO).cust_Version
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' Nothing becomes 0 here too, so a bound editor that clears the field writes version
            ' 0.
            CType(component, CustomersBO).cust_Version = CType(Value, Int32)
        End Sub
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Default constructor: base setup runs first, then the designer components, then the handler
    ''' hookup. AddHandlers runs once per instance, so each rule and default event reaches its
    ''' handler once.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandlers()
    End Sub
    ''' <summary>
    ''' Designer constructor. Adding the object to the container first means a standard Container
    ''' disposes it along with itself. A Nothing container raises NullReferenceException before any
    ''' setup runs, and the base parameterless constructor still runs implicitly before this body.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
        InitializeComponent()
        AddHandlers()
    End Sub
    ''' <summary>
    ''' Deserialization constructor: the base restores state from info and context, then the same
    ''' handlers as in the other constructors are attached. A deserialized object therefore raises
    ''' rule and default events into them just as a new one does.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        'Required for Windows.Forms Class Composition Designer support
        InitializeComponent()
        AddHandlers()
    End Sub
#End Region

#Region "Add Custom Methods, Properties, and Events for your Business Object Here"

    ''' <summary>
    ''' Adds the event handlers
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlers()
        ' AddHandler adds a handler and never replaces one, so calling this method twice on one
        ' instance would run each handler twice per event. Only the constructors call it, once
        ' each.
        AddHandler CheckRulesOnCurrentRow, AddressOf CustomersBO_CheckRulesOnCurrentRow
        AddHandler SetDefaultValues, AddressOf CustomersBO_SetDefaultValues
    End Sub

    ''' <summary>
    ''' Loads at most 100 rows from the business object's table, building the query text from
    ''' TableName. Without an ORDER BY, SQL Server chooses which 100 rows come back, so the set can
    ''' differ between calls. No connection is set on the command here, so FillDataTable must supply
    ''' one. Using disposes the command once the fill returns, even if FillDataTable throws.
    ''' </summary>
    Public Sub FillTOP100()
        'Create a command
        Using Cmd As New System.Data.SqlClient.SqlCommand
            ' TableName is inserted verbatim into the SQL text, so it must be a valid table
            ' identifier. With a TableName of Customers, String.Format produces Select TOP 100 *
            ' From Customers.
            Cmd.CommandText = String.Format("Select TOP 100 * From {0}", TableName)

            'Fill the table 
            FillDataTable(Cmd)
        End Using

    End Sub

#Region "CustomersBO Business Rules"
    ''' <summary>
    ''' Receives the rule-check arguments each time CheckRulesOnCurrentRow is raised, having been
    ''' attached in AddHandlers. Checks added here can read values through the typed properties
    ''' above, which all address the same current row.
    ''' </summary>
    Private Sub CustomersBO_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)

    End Sub
    ''' <summary>
    ''' Runs on each SetDefaultValues event. Any assignment made here goes through the typed setters
    ''' into the current row.
    ''' </summary>
    Private Sub CustomersBO_SetDefaultValues()

    End Sub
#End Region

#End Region

End Class
