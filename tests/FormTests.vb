Imports System.Windows.Forms
Imports SF_SampleProj
Imports SFLib

''' <summary>
''' Each test gets its own instance of this class, so the constructor gives every test a new copy of
''' the sample database. Dispose closes every form the test opened, including the extra forms that
''' stand in for a restart.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Every Form1 opened during the test is kept here so that Dispose can dispose all of them,
    ''' even when the test leaves several open at once.
    ''' </summary>
    Private ReadOnly _Forms As New List(Of Form1)

    Public Sub New()
        UseNewDatabase()
    End Sub

    ''' <summary>
    ''' Opens Form1 as the program does; a second call is a restart on the same database.
    ''' </summary>
    Private Function OpenForm1() As Form1
        ' A second Form1 in the same test reads the same database folder, because the folder only
        ' changes in the constructor.
        Dim ret As New Form1()
        _Forms.Add(ret)
        ret.Show()
        ' This handles the window messages queued by Show, so the loaded record and the focus are
        ' in the controls before the caller reads them.
        Application.DoEvents()
        Return ret
    End Function

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Searches nested containers too and takes the first match. If no control has that name,
        ' indexing the empty result throws, and that fails the test.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Click(ByVal form As Form, ByVal button As String)
        ' Finds the button by its item name, not its caption. PerformClick then raises the same
        ' Click handler that a user's click raises.
        Find(Of ToolStrip)(form, "MaintenanceFormToolStrip1").Items(button).PerformClick()
    End Sub

    Private Shared Function Shown(ByVal form As Form) As String
        ' Joins first name, last name and PO number with "|". An empty box leaves an empty slot: a
        ' customer with no order gives "Zed|Quux|", and no record at all gives "||".
        Return String.Join("|", Find(Of TextBox)(form, "txtFirstName").Text, Find(Of TextBox)(form, "Textbox2").Text, Find(Of TextBox)(form, "Textbox4").Text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _Forms.ForEach(Sub(f) f.Dispose())
    End Sub

    <Fact>
    Public Sub Opens_WithHeaderToolstripRecordsAndNote()
        Dim form As Form1 = OpenForm1()
        Assert.True(Find(Of Control)(form, "GradientFormHeader1").Visible)
        Assert.Equal({"New", "Edit", "Save", "Undo", "Delete", "First", "Previous", "Next", "Last"},
                     Find(Of ToolStrip)(form, "MaintenanceFormToolStrip1").Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.Equal("Parent Record", Find(Of GroupBox)(form, "ThemedGroupBox1").Text)
        Assert.Equal("Child Record", Find(Of GroupBox)(form, "ThemedGroupBox2").Text)
        Assert.Equal({"First Name", "Last Name", "Created", "PO Number"}, {"Label1", "Label2", "Label3", "Label4"}.Select(Function(n) Find(Of Label)(form, n).Text))
        Assert.Contains("the Child Record is not editable", Find(Of TextBox)(form, "Textbox5").Text)
    End Sub

    <Fact>
    Public Sub Load_ShowsTheFirstCustomerAndItsOrder()
        Dim form As Form1 = OpenForm1()
        Assert.Equal("Ada|Lovelace|PO-1001", Shown(form))
        ' Only the date part is compared, so any time of day stored with the order does not
        ' matter.
        Assert.Equal(New Date(2026, 1, 15), Find(Of DateTimePicker)(form, "DateTimePicker1").Value.Date)
    End Sub

    <Fact>
    Public Sub Navigate_MovesThroughTheCustomersWithTheirOrders()
        Dim form As Form1 = OpenForm1()
        ' Grace's order is PO-3001, the first of her two orders.
        Click(form, "Next")
        Assert.Equal("Charles|Babbage|PO-2001", Shown(form))
        Click(form, "Last")
        ' Next on the last customer stays on Grace, so the same values show after Last and after
        ' Next.
        Click(form, "Next")
        Assert.Equal("Grace|Hopper|PO-3001", Shown(form))
        Assert.Equal(New Date(2026, 3, 25), Find(Of DateTimePicker)(form, "DateTimePicker1").Value.Date)
        Click(form, "Previous")
        Assert.Equal("Charles|Babbage|PO-2001", Shown(form))
        Click(form, "First")
        Assert.Equal("Ada|Lovelace|PO-1001", Shown(form))
    End Sub

    <Fact>
    Public Sub New_EditsTheCustomerOnlyAndSaveWritesIt()
        Dim form As Form1 = OpenForm1()
        Click(form, "New")
        Dim firstName As TextBox = Find(Of TextBox)(form, "txtFirstName")
        ' After New, only the customer fields can be typed in, and the cursor starts in the first
        ' name. The order box stays read-only, so the new customer gets no order.
        Assert.True(firstName.Focused)
        Assert.False(firstName.ReadOnly)
        Assert.True(Find(Of TextBox)(form, "Textbox4").ReadOnly)
        firstName.Text = "Zed"
        Find(Of TextBox)(form, "Textbox2").Text = "Quux"
        Click(form, "Save")
        ' The restarted form reloads from the database, so it shows only what Save wrote. The new
        ' customer is last and has no order, which leaves the PO slot empty.
        Dim restarted As Form1 = OpenForm1()
        Click(restarted, "Last")
        Assert.Equal("Zed|Quux|", Shown(restarted))
    End Sub

    <Fact>
    Public Sub Edit_EditsBothRecordsAndSaveWritesThem()
        Dim form As Form1 = OpenForm1()
        Click(form, "Edit")
        Assert.False(Find(Of TextBox)(form, "txtFirstName").ReadOnly)
        Assert.False(Find(Of TextBox)(form, "Textbox4").ReadOnly)
        Find(Of TextBox)(form, "txtFirstName").Text = "Augusta"
        Find(Of TextBox)(form, "Textbox4").Text = "PO-1001A"
        Click(form, "Save")
        ' The fresh form opens on the first customer, so it shows both saved changes together.
        Assert.Equal("Augusta|Lovelace|PO-1001A", Shown(OpenForm1()))
    End Sub

    <Fact>
    Public Sub Undo_ShowsTheSavedValuesAgain()
        Dim form As Form1 = OpenForm1()
        Click(form, "Edit")
        Find(Of TextBox)(form, "txtFirstName").Text = "Augusta"
        Find(Of TextBox)(form, "Textbox4").Text = "PO-1001A"
        Click(form, "Undo")
        ' Undo puts back the values the record had when Edit was clicked, without going to the
        ' database, and makes the boxes read-only again.
        Assert.Equal("Ada|Lovelace|PO-1001", Shown(form))
        Assert.True(Find(Of TextBox)(form, "txtFirstName").ReadOnly)
    End Sub

    <Fact>
    Public Sub Delete_DeletesTheCustomerAndItsOrderFromTheDatabase()
        Dim form As Form1 = OpenForm1()
        Click(form, "Delete")
        ' Deleting the current customer moves the form on to the next one.
        Assert.Equal("Charles|Babbage|PO-2001", Shown(form))
        Assert.Equal("Charles|Babbage|PO-2001", Shown(OpenForm1()))
        Dim orders As New OrdersBO()
        ' The order of customer 1 must be gone from the database itself, not just hidden on the
        ' form.
        orders.FillByParentPrimaryKey(1)
        Assert.Equal(0, orders.Count)
        Click(form, "Delete")
        Click(form, "Delete")
        ' Two more deletes remove Charles and Grace, leaving no rows, so every box is empty.
        Assert.Equal("||", Shown(form))
        Assert.Equal("||", Shown(OpenForm1()))
    End Sub

End Class
