' Stand-ins for the framework's controls, written from their callers (Form1 and the business
' objects): bound controls show their BusinessObject's BindingField, follow each move and write
' edits back, and are read-only unless their business object is being added or edited.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace UI.Windows.Forms

    <AttributeUsage(AttributeTargets.Property)>
    Public Class BusinessFieldDisplayInEditorAttribute
        Inherits Attribute
    End Class

    Public Class Textbox
        Inherits System.Windows.Forms.TextBox

        Private _BusinessObject As BusinessLayer
        Private _Showing As Boolean

        Public Property BindingField() As String = ""
        Public Property BindingEditable() As Boolean
        Public Property BusinessObjectEvaluated() As Boolean

        Public Property BusinessObject() As BusinessLayer
            Get
                Return _BusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                _BusinessObject = value
                AddHandler value.Navigated, AddressOf ShowField
                AddHandler value.EditingStateChanged, AddressOf ShowField
            End Set
        End Property

        Private Sub ShowField()
            If BindingField = "" Then Return
            _Showing = True
            Text = If(_BusinessObject.CurrentRow Is Nothing, "", CStr(TypeDescriptor.GetProperties(_BusinessObject)(BindingField).GetValue(_BusinessObject)))
            [ReadOnly] = Not IsEditable(_BusinessObject, BindingField)
            _Showing = False
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not _Showing AndAlso BindingField <> "" AndAlso Not [ReadOnly] Then TypeDescriptor.GetProperties(_BusinessObject)(BindingField).SetValue(_BusinessObject, Text)
        End Sub

        ''' <summary>
        ''' A bound field is editable on a current row being added or edited, unless its field security
        ''' grants less.
        ''' </summary>
        Friend Shared Function IsEditable(ByVal bo As BusinessLayer, ByVal field As String) As Boolean
            Dim permission As Security.PermissionInfo = bo.GetFieldPermission(field)
            Return bo.CurrentRow IsNot Nothing AndAlso bo.EditingState <> BusinessEditingState.Idle AndAlso
                (permission Is Nothing OrElse permission.Action = Security.PermissionAction.Grant)
        End Function

    End Class

    Public Class DateTimePicker
        Inherits System.Windows.Forms.DateTimePicker

        Private _BusinessObject As BusinessLayer
        Private _Showing As Boolean

        Public Property BindingField() As String = ""
        Public Property BusinessObjectEvaluated() As Boolean

        Public Property BusinessObject() As BusinessLayer
            Get
                Return _BusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                _BusinessObject = value
                AddHandler value.Navigated, AddressOf ShowField
                AddHandler value.EditingStateChanged, AddressOf ShowField
            End Set
        End Property

        Private Sub ShowField()
            _Showing = True
            ' A blank custom format leaves the picker empty while there is no row to show.
            Format = If(_BusinessObject.CurrentRow Is Nothing, DateTimePickerFormat.Custom, DateTimePickerFormat.Long)
            CustomFormat = " "
            If _BusinessObject.CurrentRow IsNot Nothing Then
                Dim value As Date = CDate(TypeDescriptor.GetProperties(_BusinessObject)(BindingField).GetValue(_BusinessObject))
                Me.Value = If(value < MinDate, MinDate, value)
            End If
            Enabled = Textbox.IsEditable(_BusinessObject, BindingField)
            _Showing = False
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            If Not _Showing AndAlso Enabled Then TypeDescriptor.GetProperties(_BusinessObject)(BindingField).SetValue(_BusinessObject, Value)
        End Sub

    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Public Property IgnoreManageReadOnlyState() As Boolean
        Public Property ParentContainer() As ContainerControl
    End Class

    Public Class ThemedGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Property ParentContainer() As ContainerControl

        Public Property Title() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A header band across the top of a form that shows its Title.
    ''' </summary>
    Public Class GradientFormHeader
        Inherits Control

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property ParentContainer() As ContainerControl
        Public Property PropertyToLocalize() As String

        Public Property Title() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using brush As New LinearGradientBrush(ClientRectangle, SystemColors.ActiveCaption, SystemColors.Window, LinearGradientMode.Horizontal),
                  titleFont As New Font(Font.FontFamily, 14, FontStyle.Bold)
                e.Graphics.FillRectangle(brush, ClientRectangle)
                TextRenderer.DrawText(e.Graphics, Title, titleFont, New Point(10, 10), SystemColors.ActiveCaptionText)
            End Using
        End Sub
    End Class

End Namespace
