<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
  Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
    Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
    Me.Textbox4 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Me.OrdersBO1 = New SFLib.OrdersBO(Me.components)
    Me.CustomersBO1 = New SFLib.CustomersBO(Me.components)
    Me.Textbox2 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
    Me.txtFirstName = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
    Me.MaintenanceFormToolStrip1 = New MicroFour.StrataFrame.UI.Windows.Forms.MaintenanceFormToolStrip()
    Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
    Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
    Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
    Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
    Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
    Me.ThemedGroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
    Me.Textbox5 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
    Me.DateTimePicker1 = New MicroFour.StrataFrame.UI.Windows.Forms.DateTimePicker()
    Me.ToolStripContainer1.ContentPanel.SuspendLayout()
    Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
    Me.ToolStripContainer1.SuspendLayout()
    CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ThemedGroupBox1.SuspendLayout()
    CType(Me.ThemedGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ThemedGroupBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'GradientFormHeader1
    '
    Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
    Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
    Me.GradientFormHeader1.Name = "GradientFormHeader1"
    Me.GradientFormHeader1.ParentContainer = Me
    Me.GradientFormHeader1.PropertyToLocalize = "Title"
    Me.GradientFormHeader1.Size = New System.Drawing.Size(575, 60)
    Me.GradientFormHeader1.TabIndex = 0
    '
    'ToolStripContainer1
    '
    '
    'ToolStripContainer1.ContentPanel
    '
    Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Textbox5)
    Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ThemedGroupBox2)
    Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ThemedGroupBox1)
    Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(575, 431)
    Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 60)
    Me.ToolStripContainer1.Name = "ToolStripContainer1"
    Me.ToolStripContainer1.Size = New System.Drawing.Size(575, 456)
    Me.ToolStripContainer1.TabIndex = 1
    Me.ToolStripContainer1.Text = "ToolStripContainer1"
    '
    'ToolStripContainer1.TopToolStripPanel
    '
    Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MaintenanceFormToolStrip1)
    '
    'Textbox4
    '
    Me.Textbox4.BindingEditable = True
    Me.Textbox4.BindingField = "or_ponumber"
    Me.Textbox4.BusinessObject = Me.OrdersBO1
    Me.Textbox4.BusinessObjectEvaluated = True
    Me.Textbox4.Location = New System.Drawing.Point(98, 72)
    Me.Textbox4.Name = "Textbox4"
    Me.Textbox4.Size = New System.Drawing.Size(191, 20)
    Me.Textbox4.TabIndex = 3
    '
    'OrdersBO1
    '
    Me.OrdersBO1.IncludeInFormAdd = True
    Me.OrdersBO1.IncludeInFormDelete = True
    Me.OrdersBO1.IncludeInFormEdit = True
    Me.OrdersBO1.IncludeInFormUndo = True
    Me.OrdersBO1.ParentBusinessObject = Me.CustomersBO1
    Me.OrdersBO1.ParentContainer = Me
    Me.OrdersBO1.SynchronizingObject = Me
    '
    'CustomersBO1
    '
    Me.CustomersBO1.ChildAutoFilterOption = MicroFour.StrataFrame.Business.AutoChildFilterOptions.SingleParent
    Me.CustomersBO1.IncludeInFormAdd = True
    Me.CustomersBO1.IncludeInFormDelete = True
    Me.CustomersBO1.IncludeInFormEdit = True
    Me.CustomersBO1.IncludeInFormNavigate = True
    Me.CustomersBO1.IncludeInFormUndo = True
    Me.CustomersBO1.ParentContainer = Me
    Me.CustomersBO1.SynchronizingObject = Me
    '
    'Textbox2
    '
    Me.Textbox2.BindingEditable = True
    Me.Textbox2.BindingField = "cust_LastName"
    Me.Textbox2.BusinessObject = Me.CustomersBO1
    Me.Textbox2.BusinessObjectEvaluated = True
    Me.Textbox2.Location = New System.Drawing.Point(84, 56)
    Me.Textbox2.Name = "Textbox2"
    Me.Textbox2.Size = New System.Drawing.Size(191, 20)
    Me.Textbox2.TabIndex = 1
    '
    'txtFirstName
    '
    Me.txtFirstName.BindingEditable = True
    Me.txtFirstName.BindingField = "cust_FirstName"
    Me.txtFirstName.BusinessObject = Me.CustomersBO1
    Me.txtFirstName.BusinessObjectEvaluated = True
    Me.txtFirstName.Location = New System.Drawing.Point(84, 30)
    Me.txtFirstName.Name = "txtFirstName"
    Me.txtFirstName.Size = New System.Drawing.Size(191, 20)
    Me.txtFirstName.TabIndex = 0
    '
    'MaintenanceFormToolStrip1
    '
    Me.MaintenanceFormToolStrip1.AllowMerge = False
    Me.MaintenanceFormToolStrip1.Dock = System.Windows.Forms.DockStyle.None
    Me.MaintenanceFormToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.MaintenanceFormToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MaintenanceFormToolStrip1.Name = "MaintenanceFormToolStrip1"
    Me.MaintenanceFormToolStrip1.ParentContainer = Me
    Me.MaintenanceFormToolStrip1.Size = New System.Drawing.Size(575, 25)
    Me.MaintenanceFormToolStrip1.Stretch = True
    Me.MaintenanceFormToolStrip1.TabIndex = 0
    Me.MaintenanceFormToolStrip1.Text = "MaintenanceFormToolStrip1"
    Me.MaintenanceFormToolStrip1.UseAlternateThemeColors = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.IgnoreManageReadOnlyState = True
    Me.Label1.Location = New System.Drawing.Point(19, 33)
    Me.Label1.Name = "Label1"
    Me.Label1.ParentContainer = Me
    Me.Label1.Size = New System.Drawing.Size(57, 13)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "First Name"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.IgnoreManageReadOnlyState = True
    Me.Label2.Location = New System.Drawing.Point(18, 59)
    Me.Label2.Name = "Label2"
    Me.Label2.ParentContainer = Me
    Me.Label2.Size = New System.Drawing.Size(58, 13)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "Last Name"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.IgnoreManageReadOnlyState = True
    Me.Label3.Location = New System.Drawing.Point(46, 53)
    Me.Label3.Name = "Label3"
    Me.Label3.ParentContainer = Me
    Me.Label3.Size = New System.Drawing.Size(44, 13)
    Me.Label3.TabIndex = 6
    Me.Label3.Text = "Created"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.IgnoreManageReadOnlyState = True
    Me.Label4.Location = New System.Drawing.Point(28, 79)
    Me.Label4.Name = "Label4"
    Me.Label4.ParentContainer = Me
    Me.Label4.Size = New System.Drawing.Size(62, 13)
    Me.Label4.TabIndex = 7
    Me.Label4.Text = "PO Number"
    '
    'ThemedGroupBox1
    '
    Me.ThemedGroupBox1.Controls.Add(Me.txtFirstName)
    Me.ThemedGroupBox1.Controls.Add(Me.Textbox2)
    Me.ThemedGroupBox1.Controls.Add(Me.Label1)
    Me.ThemedGroupBox1.Controls.Add(Me.Label2)
    Me.ThemedGroupBox1.Location = New System.Drawing.Point(59, 20)
    Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
    Me.ThemedGroupBox1.ParentContainer = Me
    Me.ThemedGroupBox1.Size = New System.Drawing.Size(457, 123)
    Me.ThemedGroupBox1.TabIndex = 8
    Me.ThemedGroupBox1.Title = "Parent Record"
    '
    'ThemedGroupBox2
    '
    Me.ThemedGroupBox2.Controls.Add(Me.DateTimePicker1)
    Me.ThemedGroupBox2.Controls.Add(Me.Textbox4)
    Me.ThemedGroupBox2.Controls.Add(Me.Label4)
    Me.ThemedGroupBox2.Controls.Add(Me.Label3)
    Me.ThemedGroupBox2.Location = New System.Drawing.Point(59, 165)
    Me.ThemedGroupBox2.Name = "ThemedGroupBox2"
    Me.ThemedGroupBox2.ParentContainer = Me
    Me.ThemedGroupBox2.Size = New System.Drawing.Size(457, 123)
    Me.ThemedGroupBox2.TabIndex = 9
    Me.ThemedGroupBox2.Title = "Child Record"
    '
    'Textbox5
    '
    Me.Textbox5.BindingEditable = True
    Me.Textbox5.BusinessObject = Me.CustomersBO1
    Me.Textbox5.BusinessObjectEvaluated = True
    Me.Textbox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Textbox5.Location = New System.Drawing.Point(35, 309)
    Me.Textbox5.Multiline = True
    Me.Textbox5.Name = "Textbox5"
    Me.Textbox5.ReadOnly = True
    Me.Textbox5.Size = New System.Drawing.Size(505, 102)
    Me.Textbox5.TabIndex = 10
    Me.Textbox5.Text = "Hi Sam, please note when clicking the New button, the Child Record is not edita" & _
        "ble." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Now notice that when clicking the Edit button, th" & _
        "en you are able to edit both records."
    '
    'DateTimePicker1
    '
    Me.DateTimePicker1.BindingField = "or_Created"
    Me.DateTimePicker1.BusinessObject = Me.OrdersBO1
    Me.DateTimePicker1.BusinessObjectEvaluated = True
    Me.DateTimePicker1.Location = New System.Drawing.Point(98, 45)
    Me.DateTimePicker1.Name = "DateTimePicker1"
    Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
    Me.DateTimePicker1.TabIndex = 8
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(575, 516)
    Me.Controls.Add(Me.ToolStripContainer1)
    Me.Controls.Add(Me.GradientFormHeader1)
    Me.FocusControlOnAdd = Me.txtFirstName
    Me.FocusControlOnEdit = Me.txtFirstName
    Me.IncludeInFormAddType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.IncludeOnTab
    Me.IncludeInFormDeleteType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.IncludeOnTab
    Me.IncludeInFormEditType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.IncludeOnTab
    Me.IncludeInFormUndoType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.IncludeOnTab
    Me.Name = "Form1"
    Me.PrimaryBusinessObject = Me.CustomersBO1
    Me.Text = "Form1"
    Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer1.ContentPanel.PerformLayout()
    Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer1.ResumeLayout(False)
    Me.ToolStripContainer1.PerformLayout()
    CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ThemedGroupBox1.ResumeLayout(False)
    Me.ThemedGroupBox1.PerformLayout()
    CType(Me.ThemedGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ThemedGroupBox2.ResumeLayout(False)
    Me.ThemedGroupBox2.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
  Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
  Friend WithEvents MaintenanceFormToolStrip1 As MicroFour.StrataFrame.UI.Windows.Forms.MaintenanceFormToolStrip
  Friend WithEvents CustomersBO1 As SFLib.CustomersBO
  Friend WithEvents Textbox2 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
  Friend WithEvents txtFirstName As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
  Friend WithEvents OrdersBO1 As SFLib.OrdersBO
  Friend WithEvents Textbox4 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
  Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
  Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
  Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
  Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
  Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
  Friend WithEvents Textbox5 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
  Friend WithEvents ThemedGroupBox2 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
  Friend WithEvents DateTimePicker1 As MicroFour.StrataFrame.UI.Windows.Forms.DateTimePicker

End Class
