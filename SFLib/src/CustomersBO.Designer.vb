Option Strict On
Option Explicit On 

<Serializable()> _
Partial Public Class CustomersBO
    Inherits MicroFour.StrataFrame.Business.BusinessLayer

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Business Object Designer
    'It can be modified using the Business Object Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Business Object Designer
    'It can be modified using the Business Object Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        'CustomersBO
        '
    End Sub

#Region "Class Level Variables"
    Private Shared _PrimaryKeyFields() As String = New String() {"cust_pk"}
#End Region

#Region "Overridden Base Class Methods and Properites"
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields = value
        End Set
    End Property
    <System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = Value
        End Set
    End Property
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[cust_pk],[cust_Company],[cust_Prefix],[cust_FirstName],[cust_MiddleName],[cust_LastName],[cust_Suffix],[cust_Address1],[cust_Address2],[cust_City],[cust_State],[cust_Postal],[cust_Country],[cust_Email],[cust_PhoneDay],[cust_PhoneDayType],[cust_PhoneNight],[cust_PhoneNightType],[cust_Created],[cust_Version]"
        End Get
    End Property
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrameSample"
        End Get
    End Property
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "Customers"
        End Get
    End Property
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        Dim dcs(19) As System.Data.DataColumn
        dcs(0) = New System.Data.DataColumn("cust_pk", GetType(Int32))
        dcs(1) = New System.Data.DataColumn("cust_Company", GetType(String))
        dcs(2) = New System.Data.DataColumn("cust_Prefix", GetType(String))
        dcs(3) = New System.Data.DataColumn("cust_FirstName", GetType(String))
        dcs(4) = New System.Data.DataColumn("cust_MiddleName", GetType(String))
        dcs(5) = New System.Data.DataColumn("cust_LastName", GetType(String))
        dcs(6) = New System.Data.DataColumn("cust_Suffix", GetType(String))
        dcs(7) = New System.Data.DataColumn("cust_Address1", GetType(String))
        dcs(8) = New System.Data.DataColumn("cust_Address2", GetType(String))
        dcs(9) = New System.Data.DataColumn("cust_City", GetType(String))
        dcs(10) = New System.Data.DataColumn("cust_State", GetType(String))
        dcs(11) = New System.Data.DataColumn("cust_Postal", GetType(String))
        dcs(12) = New System.Data.DataColumn("cust_Country", GetType(String))
        dcs(13) = New System.Data.DataColumn("cust_Email", GetType(String))
        dcs(14) = New System.Data.DataColumn("cust_PhoneDay", GetType(String))
        dcs(15) = New System.Data.DataColumn("cust_PhoneDayType", GetType(Int32))
        dcs(16) = New System.Data.DataColumn("cust_PhoneNight", GetType(String))
        dcs(17) = New System.Data.DataColumn("cust_PhoneNightType", GetType(Int32))
        dcs(18) = New System.Data.DataColumn("cust_Created", GetType(DateTime))
        dcs(19) = New System.Data.DataColumn("cust_Version", GetType(Int32))
        Return dcs
    End Function
#End Region

#Region "AddBrokenRule Overrides"
    Protected Overloads Sub AddBrokenRule(ByVal Field As CustomersBOFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub
    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub

    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As CustomersBOFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

#End Region

#Region "Overridden Shared Properties"
    Private Shared _AllFieldsList As List(Of String)
    Private Shared _FieldDbTypes As Dictionary(Of String, System.Data.DbType)
    Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As Dictionary(Of String, Integer)
    Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)
    Private Shared _FieldPermissionKeys As Dictionary(Of String, String)
    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property
    Public Overrides ReadOnly Property FieldDbTypes() As Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property
    Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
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
#End Region

#Region "Shared Constructor"
    Shared Sub New()
        _PropertyDescriptors = New MicroFour.StrataFrame.Business.PropertyDescriptorDictionary(25)
        _PropertyDescriptors.Add("cust_pk", New Field_cust_pk_Descriptor())
        _PropertyDescriptors.Add("cust_Company", New Field_cust_Company_Descriptor())
        _PropertyDescriptors.Add("cust_Prefix", New Field_cust_Prefix_Descriptor())
        _PropertyDescriptors.Add("cust_FirstName", New Field_cust_FirstName_Descriptor())
        _PropertyDescriptors.Add("cust_MiddleName", New Field_cust_MiddleName_Descriptor())
        _PropertyDescriptors.Add("cust_LastName", New Field_cust_LastName_Descriptor())
        _PropertyDescriptors.Add("cust_Suffix", New Field_cust_Suffix_Descriptor())
        _PropertyDescriptors.Add("cust_Address1", New Field_cust_Address1_Descriptor())
        _PropertyDescriptors.Add("cust_Address2", New Field_cust_Address2_Descriptor())
        _PropertyDescriptors.Add("cust_City", New Field_cust_City_Descriptor())
        _PropertyDescriptors.Add("cust_State", New Field_cust_State_Descriptor())
        _PropertyDescriptors.Add("cust_Postal", New Field_cust_Postal_Descriptor())
        _PropertyDescriptors.Add("cust_Country", New Field_cust_Country_Descriptor())
        _PropertyDescriptors.Add("cust_Email", New Field_cust_Email_Descriptor())
        _PropertyDescriptors.Add("cust_PhoneDay", New Field_cust_PhoneDay_Descriptor())
        _PropertyDescriptors.Add("cust_PhoneDayType", New Field_cust_PhoneDayType_Descriptor())
        _PropertyDescriptors.Add("cust_PhoneNight", New Field_cust_PhoneNight_Descriptor())
        _PropertyDescriptors.Add("cust_PhoneNightType", New Field_cust_PhoneNightType_Descriptor())
        _PropertyDescriptors.Add("cust_Created", New Field_cust_Created_Descriptor())
        _PropertyDescriptors.Add("cust_Version", New Field_cust_Version_Descriptor())

        _AllFieldsList = New List(Of String)(20)
        _AllFieldsList.Add("cust_pk")
        _AllFieldsList.Add("cust_Company")
        _AllFieldsList.Add("cust_Prefix")
        _AllFieldsList.Add("cust_FirstName")
        _AllFieldsList.Add("cust_MiddleName")
        _AllFieldsList.Add("cust_LastName")
        _AllFieldsList.Add("cust_Suffix")
        _AllFieldsList.Add("cust_Address1")
        _AllFieldsList.Add("cust_Address2")
        _AllFieldsList.Add("cust_City")
        _AllFieldsList.Add("cust_State")
        _AllFieldsList.Add("cust_Postal")
        _AllFieldsList.Add("cust_Country")
        _AllFieldsList.Add("cust_Email")
        _AllFieldsList.Add("cust_PhoneDay")
        _AllFieldsList.Add("cust_PhoneDayType")
        _AllFieldsList.Add("cust_PhoneNight")
        _AllFieldsList.Add("cust_PhoneNightType")
        _AllFieldsList.Add("cust_Created")
        _AllFieldsList.Add("cust_Version")

        _FieldDbTypes = New Dictionary(Of String, System.Data.DbType)(20)
        _FieldDbTypes.Add("cust_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("cust_Company", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_Prefix", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_FirstName", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_MiddleName", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_LastName", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_Suffix", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_Address1", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_Address2", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_City", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_State", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_Postal", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("cust_Country", System.Data.DbType.String)
        _FieldDbTypes.Add("cust_Email", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("cust_PhoneDay", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("cust_PhoneDayType", System.Data.DbType.Int32)
        _FieldDbTypes.Add("cust_PhoneNight", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("cust_PhoneNightType", System.Data.DbType.Int32)
        _FieldDbTypes.Add("cust_Created", System.Data.DbType.DateTime)
        _FieldDbTypes.Add("cust_Version", System.Data.DbType.Int32)

        _FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(21)
        _FieldEnums.Add("cust_pk", CustomersBOFieldNames.cust_pk)
        _FieldEnums.Add("cust_Company", CustomersBOFieldNames.cust_Company)
        _FieldEnums.Add("cust_Prefix", CustomersBOFieldNames.cust_Prefix)
        _FieldEnums.Add("cust_FirstName", CustomersBOFieldNames.cust_FirstName)
        _FieldEnums.Add("cust_MiddleName", CustomersBOFieldNames.cust_MiddleName)
        _FieldEnums.Add("cust_LastName", CustomersBOFieldNames.cust_LastName)
        _FieldEnums.Add("cust_Suffix", CustomersBOFieldNames.cust_Suffix)
        _FieldEnums.Add("cust_Address1", CustomersBOFieldNames.cust_Address1)
        _FieldEnums.Add("cust_Address2", CustomersBOFieldNames.cust_Address2)
        _FieldEnums.Add("cust_City", CustomersBOFieldNames.cust_City)
        _FieldEnums.Add("cust_State", CustomersBOFieldNames.cust_State)
        _FieldEnums.Add("cust_Postal", CustomersBOFieldNames.cust_Postal)
        _FieldEnums.Add("cust_Country", CustomersBOFieldNames.cust_Country)
        _FieldEnums.Add("cust_Email", CustomersBOFieldNames.cust_Email)
        _FieldEnums.Add("cust_PhoneDay", CustomersBOFieldNames.cust_PhoneDay)
        _FieldEnums.Add("cust_PhoneDayType", CustomersBOFieldNames.cust_PhoneDayType)
        _FieldEnums.Add("cust_PhoneNight", CustomersBOFieldNames.cust_PhoneNight)
        _FieldEnums.Add("cust_PhoneNightType", CustomersBOFieldNames.cust_PhoneNightType)
        _FieldEnums.Add("cust_Created", CustomersBOFieldNames.cust_Created)
        _FieldEnums.Add("cust_Version", CustomersBOFieldNames.cust_Version)
        _FieldEnums.Add("CUSTOM_FIELD", CustomersBOFieldNames.CUSTOM_FIELD)

        _FieldLengths = New Dictionary(Of String, Integer)(20)
        _FieldLengths.Add("cust_pk", 0)
        _FieldLengths.Add("cust_Company", 150)
        _FieldLengths.Add("cust_Prefix", 20)
        _FieldLengths.Add("cust_FirstName", 60)
        _FieldLengths.Add("cust_MiddleName", 60)
        _FieldLengths.Add("cust_LastName", 60)
        _FieldLengths.Add("cust_Suffix", 20)
        _FieldLengths.Add("cust_Address1", 150)
        _FieldLengths.Add("cust_Address2", 150)
        _FieldLengths.Add("cust_City", 60)
        _FieldLengths.Add("cust_State", 128)
        _FieldLengths.Add("cust_Postal", 20)
        _FieldLengths.Add("cust_Country", 120)
        _FieldLengths.Add("cust_Email", 100)
        _FieldLengths.Add("cust_PhoneDay", 20)
        _FieldLengths.Add("cust_PhoneDayType", 0)
        _FieldLengths.Add("cust_PhoneNight", 20)
        _FieldLengths.Add("cust_PhoneNightType", 0)
        _FieldLengths.Add("cust_Created", 0)
        _FieldLengths.Add("cust_Version", 0)

        _FieldNativeDbTypes = New Dictionary(Of String, Integer)(20)
        _FieldNativeDbTypes.Add("cust_pk", 8)
        _FieldNativeDbTypes.Add("cust_Company", 12)
        _FieldNativeDbTypes.Add("cust_Prefix", 12)
        _FieldNativeDbTypes.Add("cust_FirstName", 12)
        _FieldNativeDbTypes.Add("cust_MiddleName", 12)
        _FieldNativeDbTypes.Add("cust_LastName", 12)
        _FieldNativeDbTypes.Add("cust_Suffix", 12)
        _FieldNativeDbTypes.Add("cust_Address1", 12)
        _FieldNativeDbTypes.Add("cust_Address2", 12)
        _FieldNativeDbTypes.Add("cust_City", 12)
        _FieldNativeDbTypes.Add("cust_State", 12)
        _FieldNativeDbTypes.Add("cust_Postal", 22)
        _FieldNativeDbTypes.Add("cust_Country", 12)
        _FieldNativeDbTypes.Add("cust_Email", 22)
        _FieldNativeDbTypes.Add("cust_PhoneDay", 22)
        _FieldNativeDbTypes.Add("cust_PhoneDayType", 8)
        _FieldNativeDbTypes.Add("cust_PhoneNight", 22)
        _FieldNativeDbTypes.Add("cust_PhoneNightType", 8)
        _FieldNativeDbTypes.Add("cust_Created", 4)
        _FieldNativeDbTypes.Add("cust_Version", 8)

        _FieldPermissionKeys = New Dictionary(Of String, String)(20)
    End Sub
#End Region

End Class
