' Stand-in for the framework's maintenance toolstrip, written from its caller (Form1): its buttons
' call the form in its ParentContainer; Save and Undo only while editing, the others only while not.
Namespace UI.Windows.Forms

    Public Class MaintenanceFormToolStrip
        Inherits ToolStrip

        Private ReadOnly _WhileEditing As New List(Of ToolStripItem)
        Private ReadOnly _WhileIdle As New List(Of ToolStripItem)
        Private _ParentContainer As ContainerControl

        Public Property UseAlternateThemeColors() As Boolean

        Public Sub New()
            MyBase.New()
            AddButton("New", False, Sub(f) f.Add())
            AddButton("Edit", False, Sub(f) f.Edit())
            AddButton("Save", True, Sub(f) f.Save())
            AddButton("Undo", True, Sub(f) f.Undo())
            AddButton("Delete", False, Sub(f) f.Delete())
            AddButton("First", False, Sub(f) f.Navigate(Sub(bo) bo.MoveFirst()))
            AddButton("Previous", False, Sub(f) f.Navigate(Sub(bo) bo.MovePrevious()))
            AddButton("Next", False, Sub(f) f.Navigate(Sub(bo) bo.MoveNext()))
            AddButton("Last", False, Sub(f) f.Navigate(Sub(bo) bo.MoveLast()))
            RefreshButtons()
        End Sub

        Public Property ParentContainer() As ContainerControl
            Get
                Return _ParentContainer
            End Get
            Set(ByVal value As ContainerControl)
                _ParentContainer = value
                RefreshButtons()
            End Set
        End Property

        Private Sub AddButton(ByVal text As String, ByVal whileEditing As Boolean, ByVal action As Action(Of StandardForm))
            Dim button As New ToolStripButton(text) With {.Name = text}
            AddHandler button.Click, Sub()
                                         action(CType(ParentContainer, StandardForm))
                                         RefreshButtons()
                                     End Sub
            Items.Add(button)
            If whileEditing Then _WhileEditing.Add(button) Else _WhileIdle.Add(button)
        End Sub

        Private Sub RefreshButtons()
            Dim editing As Boolean = TypeOf ParentContainer Is StandardForm AndAlso CType(ParentContainer, StandardForm).IsEditing
            _WhileEditing.ForEach(Sub(b) b.Enabled = editing)
            _WhileIdle.ForEach(Sub(b) b.Enabled = Not editing)
        End Sub

    End Class

End Namespace
