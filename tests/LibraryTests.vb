Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Security
Imports SFLib

''' <summary>
''' Each test gets a new database from the constructor and works with the customer and order objects
''' directly, with no form. The sample data has customers 1 to 3 (Ada, Charles, Grace), with one
''' order each for the first two and two orders for Grace.
''' </summary>
Public Class LibraryTests

    Public Sub New()
        UseNewDatabase()
    End Sub

    Private Shared Function LoadedCustomers() As CustomersBO
        ' Fills the three sample customers, with Ada as the current row.
        Dim ret As New CustomersBO()
        ret.FillTOP100()
        Return ret
    End Function

    <Fact>
    Public Sub FillTOP100_LoadsTheCustomersWithTheFirstCurrent()
        Dim customers As New CustomersBO()
        Dim navigated As Integer = 0
        AddHandler customers.Navigated, Sub(e) navigated += 1
        customers.FillTOP100()
        Assert.Equal(3, customers.Count)
        Assert.Equal("Ada", customers.cust_FirstName)
        ' Filling raises Navigated exactly once, for the first row becoming current.
        Assert.Equal(1, navigated)
    End Sub

    <Fact>
    Public Sub FillTOP100_LoadsAtMost100()
        Dim customers As New CustomersBO()
        ' 98 new rows plus the 3 sample customers make 101 rows. Filling therefore has to stop at
        ' 100.
        For i As Integer = 1 To 98
            customers.Add()
        Next
        Assert.True(customers.Save())
        customers.FillTOP100()
        Assert.Equal(100, customers.Count)
    End Sub

    <Fact>
    Public Sub FillByParentPrimaryKey_LoadsThatCustomersOrdersOnly()
        Dim orders As New OrdersBO()
        orders.FillByParentPrimaryKey(3)
        Assert.Equal(2, orders.Count)
        Assert.Equal("PO-3001", orders.or_ponumber)
        orders.MoveNext()
        Assert.Equal(3, orders.or_cust_pk)
        ' A key with no customer gives an empty list, not an error.
        orders.FillByParentPrimaryKey(99)
        Assert.Equal(0, orders.Count)
    End Sub

    <Fact>
    Public Sub Navigation_MovesTheCurrentRowAndStopsAtEitherEnd()
        Dim customers As CustomersBO = LoadedCustomers()
        Dim navigated As Integer = 0
        AddHandler customers.Navigated, Sub(e) navigated += 1
        customers.MoveNext()
        Assert.Equal("Charles", customers.cust_FirstName)
        customers.MoveLast()
        customers.MoveNext()
        Assert.Equal("Grace", customers.cust_FirstName)
        customers.MovePrevious()
        Assert.Equal("Charles", customers.cust_FirstName)
        customers.MoveFirst()
        customers.MovePrevious()
        Assert.Equal("Ada", customers.cust_FirstName)
        ' Four moves change the row: Next, Last, Previous and First. Next on the last row and
        ' Previous on the first row change nothing and raise no event, so the count is 4, not 6.
        Assert.Equal(4, navigated)
    End Sub

    <Fact>
    Public Sub FieldDescriptors_BindEachFieldByNameThroughTheTypedProperty()
        Dim customers As CustomersBO = LoadedCustomers()
        Dim fields As PropertyDescriptorCollection = TypeDescriptor.GetProperties(customers)
        ' Setting a field through its descriptor writes the current row's column of the same name.
        fields("cust_LastName").SetValue(customers, "King")
        Assert.Equal("King", customers.CurrentRow("cust_LastName"))
        Assert.Equal("Ada", fields("cust_FirstName").GetValue(customers))
        Assert.Equal(GetType(Integer), fields("cust_pk").PropertyType)
    End Sub

    <Fact>
    Public Sub Add_MakesACurrentRowOfDefaultsWithATemporaryKey()
        Dim customers As CustomersBO = LoadedCustomers()
        Dim keyWhileSettingDefaults As Integer = 0
        ' The key is read while the defaults are being set. It is already a negative temporary key
        ' then, before any real key exists.
        AddHandler customers.SetDefaultValues, Sub() keyWhileSettingDefaults = customers.cust_pk
        customers.Add()
        Assert.True(keyWhileSettingDefaults < 0)
        Assert.Equal(4, customers.Count)
        ' A new row gets empty text and zero numbers as defaults, not nulls.
        Assert.Equal("", customers.cust_Company)
        Assert.Equal(0, customers.cust_PhoneDayType)
        Assert.Equal(BusinessEditingState.Adding, customers.EditingState)
    End Sub

    <Fact>
    Public Sub Add_OnAChildTakesTheParentsCurrentKey()
        Dim customers As CustomersBO = LoadedCustomers()
        ' Grace, key 3, becomes the parent's current row, so the child's new order must take 3 as
        ' its customer key.
        customers.MoveLast()
        Dim orders As New OrdersBO() With {.ParentBusinessObject = customers}
        orders.Add()
        Assert.Equal(3, orders.or_cust_pk)
    End Sub

    <Fact>
    Public Sub Undo_DropsTheChangesSinceEditAndAdd()
        Dim customers As CustomersBO = LoadedCustomers()
        customers.Edit()
        customers.cust_FirstName = "Changed"
        ' Add comes while the edit is still open. A single Undo then drops both the changed name
        ' and the added row.
        customers.Add()
        customers.Undo()
        ' The test moves to the first row so that it reads Ada, whichever row Undo leaves current.
        customers.MoveFirst()
        Assert.Equal(3, customers.Count)
        Assert.Equal("Ada", customers.cust_FirstName)
        Assert.Equal(BusinessEditingState.Idle, customers.EditingState)
    End Sub

    <Fact>
    Public Sub Save_WritesANewCustomerAndItsOrderUnderTheKeyFromTheDatabase()
        Dim customers As CustomersBO = LoadedCustomers()
        Dim orders As New OrdersBO() With {.ParentBusinessObject = customers}
        customers.Add()
        ' The apostrophe checks that such a name comes back from the database unchanged.
        customers.cust_LastName = "O'Brien"
        orders.Add()
        orders.or_ponumber = "PO-4001"
        Assert.True(customers.Save())
        ' The temporary key of the new customer becomes 4, the next key after 3, once saved. The
        ' child's key follows it before the child is saved, which is why the parent must be saved
        ' first.
        Assert.Equal(4, customers.cust_pk)
        Assert.Equal(4, orders.or_cust_pk)
        Assert.True(orders.Save())
        Dim saved As New OrdersBO()
        saved.FillByParentPrimaryKey(4)
        Assert.Equal("PO-4001", saved.or_ponumber)
        customers.FillTOP100()
        customers.MoveLast()
        Assert.Equal("O'Brien", customers.cust_LastName)
    End Sub

    <Fact>
    Public Sub SaveAndDelete_WriteChangedAndDeletedRows()
        Dim customers As CustomersBO = LoadedCustomers()
        customers.Edit()
        customers.cust_FirstName = "Augusta"
        Assert.True(customers.Save())
        customers.MoveLast()
        ' Deleting the last row makes the row before it current.
        customers.DeleteCurrentRow()
        Assert.Equal("Charles", customers.cust_FirstName)
        customers.FillTOP100()
        Assert.Equal(2, customers.Count)
        Assert.Equal("Augusta", customers.cust_FirstName)
    End Sub

    Private Class RuledCustomers
        Inherits CustomersBO
        Public Sub New()
            AddHandler CheckRulesOnCurrentRow, Sub(e)
                                                   If cust_Email = "" Then AddBrokenRule(CustomersBOFieldNames.cust_Email, "Email is required.")
                                                   AddBrokenRuleByKey("cust_City", "CityKey")
                                               End Sub
        End Sub
    End Class

    <Fact>
    Public Sub Save_IsStoppedByRequiredFieldsAndBrokenRules()
        Dim customers As New RuledCustomers()
        ' A required field that is empty breaks a rule of its own before the handler's rules are
        ' checked.
        customers.RequiredFields.Add("cust_LastName")
        customers.FillTOP100()
        customers.Add()
        Assert.False(customers.Save())
        ' The required field comes first, then the handler's rules in the order it adds them, so
        ' item 2 is the city rule.
        Assert.Equal({"cust_LastName", "cust_Email", "cust_City"}, customers.BrokenRules.Select(Function(r) r.FieldName))
        Assert.Equal("CityKey", customers.BrokenRules(2).Message)
        customers.FillTOP100()
        ' A failed save writes nothing, so the database still holds the three sample customers.
        Assert.Equal(3, customers.Count)
    End Sub

    <Fact>
    Public Sub FieldSecurity_RaisesCheckFieldSecurityWithTheTypedField()
        Dim customers As New CustomersBO()
        Dim orders As New OrdersBO()
        ' Both fields start at CUSTOM_FIELD, so a change proves the handler ran with the field
        ' that was asked about.
        Dim customerField As CustomersBO.CustomersBOFieldNames = CustomersBO.CustomersBOFieldNames.CUSTOM_FIELD
        Dim orderField As OrdersBO.OrdersBOFieldNames = OrdersBO.OrdersBOFieldNames.CUSTOM_FIELD
        AddHandler customers.CheckFieldSecurity, Sub(sender, e)
                                                     customerField = e.Field
                                                     e.Permission.Action = PermissionAction.Deny
                                                 End Sub
        AddHandler orders.CheckFieldSecurity, Sub(sender, e) orderField = e.Field
        customers.FieldPermissionKeys.Add("cust_Email", "EditEmail")
        orders.FieldPermissionKeys.Add("or_ponumber", "EditPO")
        Try
            ' A field with no permission key raises no security check and gives Nothing.
            Assert.Null(customers.GetFieldPermission("cust_FirstName"))
            Assert.Equal(PermissionAction.Deny, customers.GetFieldPermission("cust_Email").Action)
            Assert.Equal(CustomersBO.CustomersBOFieldNames.cust_Email, customerField)
            ' The order handler leaves the permission alone, so the default Grant is returned.
            Assert.Equal(PermissionAction.Grant, orders.GetFieldPermission("or_ponumber").Action)
            Assert.Equal(OrdersBO.OrdersBOFieldNames.or_ponumber, orderField)
        Finally
            ' The keys are removed in Finally so that they do not outlive this test, whether or
            ' not an assertion fails.
            customers.FieldPermissionKeys.Remove("cust_Email")
            orders.FieldPermissionKeys.Remove("or_ponumber")
        End Try
    End Sub

    <Fact>
    Public Sub SingleParent_ShowsOnlyTheOrdersOfTheParentsCurrentCustomer()
        Dim customers As CustomersBO = LoadedCustomers()
        ' With SingleParent, the child shows only the rows whose customer key matches the parent's
        ' current row.
        customers.ChildAutoFilterOption = AutoChildFilterOptions.SingleParent
        Dim orders As New OrdersBO() With {.ParentBusinessObject = customers}
        customers.MoveLast()
        orders.FillByParentPrimaryKey(3)
        Assert.Equal(2, orders.Count)
        customers.MoveFirst()
        ' Moving the parent to Ada hides Grace's orders without a new fill. Moving back to Grace
        ' shows them again from the rows already loaded.
        Assert.Equal(0, orders.Count)
        customers.MoveLast()
        Assert.Equal(2, orders.Count)
    End Sub

End Class
